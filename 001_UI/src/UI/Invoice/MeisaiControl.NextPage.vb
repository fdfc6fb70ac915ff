Imports System.Text

Imports Business
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Master.TO
Imports Business.Master
Imports DataUtil
Imports UI.Util

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits UserControl
    Implements IInvoiceDataOperation

#Region " 公費合計欄作成用処理 "
    ''' <summary>
    ''' Handler for the next action. Outside reference mode it validates every detail line and
    ''' computes confirmed reductions and add-ons. It marks public expense conflicts, rebuilds the
    ''' add-on lines and, for some styles, the totals. It notifies the next page only when nothing
    ''' aborts.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext

        'UI項目チェック 
        If currentMode = PageMode.Reference = False And imsk_ServiceCode.Enabled = False Then
            ' Shown before the Try, so this exit has its own dialog and never reaches the catch
            ' handlers or the page notification.
            MessageBoxViewer.ShowDialog("WKN129")
            ' Ends the click before any detail is read or changed, so serviceFirstFlg and flgNext
            ' keep their earlier values. The comparison chain reads as (currentMode =
            ' PageMode.Reference) = False. And is not short-circuiting, so the mode and the
            ' control state are both evaluated every time.
            Exit Sub
        End If

        ' Everything up to NotifyNextPage sits inside this Try. Any exception below, including
        ' those raised by the business layer, becomes a dialog and skips both the navigation and
        ' the two flags set after it.
        Try
            ' In reference mode all checks and recalculation are skipped and the page moves on
            ' unchanged.
            If currentMode = PageMode.Reference = False Then

                '公費ヘッダ（合計額）行の作成
                Dim detailInfoList As IList = styleInvoice.GetDetailInfoList()

                ' Keys built in the fourth pass set the order in which reductions are computed. A
                ' SortedList created without a comparer orders string keys with the default
                ' comparer, which is culture sensitive.
                Dim keySet As SortedList = New SortedList
                ' Each map is filled through hashAddValue with a line's service units, then read
                ' as CLng(map(key)) to give the base for a reduction. A key that was never added
                ' returns Nothing, and CLng(Nothing) is 0, so a missing base yields a result of 0
                ' rather than an error.
                Dim gensanAbstractMap0 As Hashtable = New Hashtable
                ' Bases by adjustment flag: map2 Sybsgsn, map3 Smbldgsn, map5 SeikatuRiha, map27
                ' IkouMitei, map29 KaigoKsyouService, map30 KaigoSatelliteTaisei, map1 special
                ' area, map4 office division, map50 area division, map32 TokuteiV and map31
                ' KansenTiaou. All are keyed by service kind code, except that map27 uses kind
                ' plus facility type for kind 53.
                Dim gensanAbstractMap2 As Hashtable = New Hashtable
                ' Every base map is local to this handler. Each click therefore starts from empty
                ' maps and rebuilds the bases from the units the details hold at that moment.
                ' Results confirmed on an earlier click count only through the units now stored on
                ' their lines.
                Dim gensanAbstractMap3 As Hashtable = New Hashtable
                ' Base for the special area percentage reduction and its WKB050 check for kinds
                ' other than 17 and 67. After the base pass it takes each KaigoKansenTokurei
                ' result unconditionally. It takes the results of the blocks from TokuteiV to
                ' KaigoSatelliteTaisei only when the reducing line's master row has SpecialAdder
                ' "1".
                Dim gensanAbstractMap1 As Hashtable = New Hashtable
                ' Base for the office division reduction and its WKB060 check. The special area
                ' block never feeds this map, so an office reduction of the same kind is computed
                ' without any special area result. Every block before special area can feed it.
                Dim gensanAbstractMap4 As Hashtable = New Hashtable
                ' Base for the area division reduction and its WKB061 check. Every block before it
                ' can feed it, including special area and office, when the master row has
                ' Areadivision "1". The area result itself is added to no map.
                Dim gensanAbstractMap50 As Hashtable = New Hashtable
                ' Base for KansenTiaou and its WK0076 check. Apart from the base pass, only
                ' KaigoKansenTokurei results and a confirmed TokuteiV result whose master row has
                ' KansenTiaou "1" reach it.
                Dim gensanAbstractMap31 As Hashtable = New Hashtable
                ' Base for TokuteiV and its WK0075 check. TokuteiV is the first percentage
                ' reduction in the chain, so only the base pass and confirmed KaigoKansenTokurei
                ' results feed this map.
                Dim gensanAbstractMap32 As Hashtable = New Hashtable
                ' kosein is the base for the KaigoKansenTokurei reduction, which divides by 1000
                ' instead of 100. Kinds 23, 26 and 53 are keyed by kind code plus facility type,
                ' and every read must build the same key.
                Dim kosein As Hashtable = New Hashtable
                ' Base for IkouMitei and its WK0038 check. Six blocks run before IkouMitei and can
                ' feed it: KaigoKansenTokurei, TokuteiV, KansenTiaou, SeikatuRiha, Sybsgsn and
                ' Smbldgsn.
                Dim gensanAbstractMap27 As Hashtable = New Hashtable
                ' Base for SeikatuRiha and its WK0038 check. After the base pass it is fed by
                ' KaigoKansenTokurei results and by confirmed TokuteiV and KansenTiaou results
                ' whose master row has SeikatuRiha "1".
                Dim gensanAbstractMap5 As Hashtable = New Hashtable
                ' Base for KaigoKsyouService and its WK0038 check. It can take results from every
                ' block up to and including IkouMitei. A result can come from the same line, so a
                ' line's own IkouMitei result may enlarge the base of its KaigoKsyouService
                ' reduction.
                Dim gensanAbstractMap29 As Hashtable = New Hashtable
                ' Base for KaigoSatelliteTaisei and its WK0038 check. It can take results from
                ' every block up to and including KaigoKsyouService.
                Dim gensanAbstractMap30 As Hashtable = New Hashtable
                ' Maps 51 to 54 are used only for kinds 17 and 67. They are keyed by kind code
                ' plus item code, so each base line keeps its own total rather than one per kind.
                ' map54 serves the GetKaigoKsyouService-free path: the
                ' GetKaigoGyomuKeikakuMisakutei reduction and the final fraction checks. Maps 51,
                ' 52 and 53 serve special area, office and area.
                Dim gensanAbstractMap51 As Hashtable = New Hashtable
                ' Base for the two-thirds office reduction of kinds 17 and 67. Besides the base
                ' pass, only a confirmed Misakutei result for the same key is added to it.
                Dim gensanAbstractMap52 As Hashtable = New Hashtable
                ' Base for the one-third area reduction of kinds 17 and 67. Like map52, it takes
                ' only the base pass and confirmed Misakutei results.
                Dim gensanAbstractMap53 As Hashtable = New Hashtable
                ' Written only in the base pass, so it keeps the totals before any reduction of
                ' this click. It supplies the Misakutei result, the WKB017 sign test and the three
                ' fraction checks of the second chain.
                Dim gensanAbstractMap54 As Hashtable = New Hashtable

                ' First pass: per-line preconditions. The first failing line throws, and nothing
                ' has been modified when these errors are shown.
                For Each currentDetail As Business.Invoice.TO.DetailInfo In detailInfoList

                    ' For a life insurance user, at least one of the first three public expense
                    ' slots for the line's kind must have IsDetails set; otherwise WK0032 is
                    ' thrown.
                    If Me.styleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() _
                        AndAlso Not DirectCast(Me.styleInvoice.GetUsePublicExpenseServiceList(currentDetail.GetServiceKindCode())(0), PublicExpenseService).IsDetails() _
                        AndAlso Not DirectCast(Me.styleInvoice.GetUsePublicExpenseServiceList(currentDetail.GetServiceKindCode())(1), PublicExpenseService).IsDetails() _
                        AndAlso Not DirectCast(Me.styleInvoice.GetUsePublicExpenseServiceList(currentDetail.GetServiceKindCode())(2), PublicExpenseService).IsDetails() Then
                        ' The three slots are read by index without checking the list length, so
                        ' each kind's list must hold at least three entries for a life insurance
                        ' user. A shorter list throws into the general catch. AndAlso stops at the
                        ' first slot that has details.
                        Throw New InvalidDataException("WK0032")
                    End If

                    'ＬＴＣページで作成されたサービス場合はタイプを持っていないのでチェック不要。
                    If Me.styleInvoice.GetBasicInfo().GetStyleNo() = "03" _
                    OrElse Me.styleInvoice.GetBasicInfo().GetStyleNo() = "14" Then

                        'インスタンスも予防サービス時につくられる。
                        Dim detailCareService As CareService = currentDetail.GetCareService
                        ' Only styles 03 and 14 reach here. A line without a CareService is
                        ' reported as WKW071 with "kind-item" as its parameter, so kind 23 and
                        ' item 1111 give "23-1111".
                        If detailCareService Is Nothing Then
                            ' The first line without a CareService ends the pass, so later lines
                            ' are not checked.
                            Dim param(0) As String
                            param(0) = currentDetail.GetServiceKindCode() & "-" & currentDetail.GetServiceItemCode()
                            ' Caught by the InvalidDataException handler below. The code and this
                            ' parameter reach the dialog, and the click ends without navigating.
                            Throw New InvalidDataException("WKW071", param)
                        End If

                        'Fix 予防予防以外で群予防用のタイプチェック
                        If Me.styleInvoice.GetBasicInfo().GetCreationType.Equals(String.Empty) = True _
                            AndAlso detailCareService.GetServiceKindCode.Equals("31") = False _
                            AndAlso detailCareService.GetServiceKindCode.Equals("34") = False Then
                            ' With an empty creation type, only kind 31 and 34 lines are accepted
                            ' for these styles.
                            Throw New InvalidDataException("WK0046")
                        End If
                    End If

                Next

                ' Runs only after every line passed the per-line checks above.
                styleInvoice.CheckDetailList()

                '障害福祉サービスにおいて、居宅介護の重複請求ができていることをチェックする
                If Not CheckKaigoKansenTokurei(detailInfoList, styleInvoice.GetBasicInfo()) Then
                    ' Returns with no dialog from this method and without navigating.
                    Exit Sub
                End If

                '取扱事務所コードの入力チェック
                If styleInvoice.GetBasicInfo().GetStyleNo() = "27" Then
                    ' The service month from basic info decides which of the user's residence
                    ' records is looked up.
                    Dim kihons As String = styleInvoice.GetBasicInfo().GetServiceYmm()
                    ' Grid rows are checked for an empty column 11 only when the user has
                    ' residence info for the service month.
                    If IsNothing(styleInvoice.GetBasicInfo().GetUser().GetUserJusyochiInfo(kihons)) = False Then
                        ' Bounded by the grid's own row count, so the test covers the rows shown
                        ' on screen, independent of how many entries detailInfoList has.
                        For row As Integer = 0 To (spr_MeisaiList.RowCount - 1)
                            ' A cell holding Nothing counts as empty, the same as "".
                            If String.IsNullOrEmpty(spr_MeisaiList.Rows(row).Cells(11).Value) = True Then
                                ' One Yes covers all rows, because the loop stops at the first
                                ' empty row. No aborts the whole click.
                                If MessageBoxViewer.ShowDialog("QK0002") = DialogResult.Yes Then
                                    ' Leaves only the row loop. The handler continues with the
                                    ' style 03 and 14 group question.
                                    Exit For
                                Else
                                    ' Ends the click with no message and no navigation. This
                                    ' handler has not changed any detail at this point.
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If

                'ＬＴＣページで作成されたサービス場合はタイプを持っていないので処理しない。
                If (Me.styleInvoice.GetBasicInfo().GetStyleNo.Equals("03") _
                    Or Me.styleInvoice.GetBasicInfo().GetStyleNo.Equals("14")) _
                    AndAlso Not Me.styleInvoice.GetBasicInfo().GetCreationType.Equals(String.Empty) Then
                    ' Add-on lines leave this flag unchanged. It stays True when every other line
                    ' is of kind 31 or 34, when there are only add-on lines, and when the list is
                    ' empty.
                    Dim groupOnlyFlg As Boolean = True
                    '全てのレコードが、証特と群特検か判断。
                    For i As Integer = 0 To detailInfoList.Count - 1
                        ' Walks the list in stored order. The first non-add-on line of a kind
                        ' other than 31 or 34 ends the scan.
                        Dim work As DetailInfo = DirectCast(detailInfoList(i), DetailInfo)
                        ' The three empty branches let add-on lines pass without clearing
                        ' groupOnlyFlg.
                        If work.IsSyoguKsn() Then

                        ElseIf work.IsTokuteiSyoguKsn() Then

                        ElseIf work.IsBaseupSienKsn() Then

                        Else
                            ' Styles 03 and 14 already threw WKW071 for a missing CareService in
                            ' the first pass, so this cast sees a line that has one.
                            If DirectCast(work.GetCareService(), CareService).GetServiceKindCode.Equals("31") = False _
                               AndAlso DirectCast(work.GetCareService(), CareService).GetServiceKindCode.Equals("34") = False Then
                                ' One line of another kind is enough to skip the question for the
                                ' whole invoice.
                                groupOnlyFlg = False
                                Exit For
                            End If
                        End If
                    Next
                    If groupOnlyFlg = True Then
                        ' No aborts. Yes clears the creation type and support office number, so
                        ' this question is skipped on the next click unless the creation type is
                        ' set again.
                        If MessageBoxViewer.ShowDialog("QKC071") = DialogResult.No Then
                            ' Ends the click silently, and basic info is left as it was.
                            Exit Sub
                        Else
                            ' Basic info is read, changed and stored back through SetBasicInfo, so
                            ' later reads of basic info in this click see the cleared values.
                            Dim bi As BasicInfo = Me.styleInvoice.GetBasicInfo()
                            bi.SetCreationType(String.Empty)
                            bi.SetSupportOfficeNo(String.Empty)
                            Me.styleInvoice.SetBasicInfo(bi)
                        End If
                    End If
                End If


                ' Styles 29, 30 and 31 replace the basic abstract info with a new object built
                ' from basic info plus screen inputs. CheckBasicAbstractInfo runs first, so if it
                ' throws, the old object is kept.
                Select Case styleInvoice.GetBasicInfo().GetStyleNo()
                    ' Only these three styles rebuild the abstract info. Every other style keeps
                    ' whatever abstract info it already holds.
                    Case "29", "30"
                        CheckBasicAbstractInfo()
                        ' The office number, service month, sequence number, style and both
                        ' insurance numbers are copied from basic info, so the abstract info
                        ' always matches the invoice header.
                        Dim newBasicAbstractInfo As BasicAbstractInfo = New BasicAbstractInfo
                        newBasicAbstractInfo.SetOfficeNo(styleInvoice.GetBasicInfo().GetOfficeNo())
                        newBasicAbstractInfo.SetServiceYmm(styleInvoice.GetBasicInfo().GetServiceYmm())
                        newBasicAbstractInfo.SetInvoiceYmmSeqNo(styleInvoice.GetBasicInfo().GetInvoiceYmmSeqNo())
                        newBasicAbstractInfo.SetStyleNo(styleInvoice.GetBasicInfo().GetStyleNo())
                        newBasicAbstractInfo.SetInsuredNo(styleInvoice.GetBasicInfo().GetInsuredNo())
                        newBasicAbstractInfo.SetInsuranceNo(styleInvoice.GetBasicInfo().GetInsuranceNo())
                        ' Only the user condition comes from the screen, as typed in
                        ' imsk_UserCondition. Styles 29 and 30 set no DPC code.
                        newBasicAbstractInfo.SetUserCondition(Me.imsk_UserCondition.Text)
                        ' The new object replaces the stored one, so any field not set above takes
                        ' the new object's default.
                        styleInvoice.SetBasicAbstractInfo(newBasicAbstractInfo)

                    ' Style 31 differs only by also carrying the DPC code from imsk_DpcCode.
                    Case "31"
                        CheckBasicAbstractInfo()
                        Dim newBasicAbstractInfo As BasicAbstractInfo = New BasicAbstractInfo
                        newBasicAbstractInfo.SetOfficeNo(styleInvoice.GetBasicInfo().GetOfficeNo())
                        newBasicAbstractInfo.SetServiceYmm(styleInvoice.GetBasicInfo().GetServiceYmm())
                        newBasicAbstractInfo.SetInvoiceYmmSeqNo(styleInvoice.GetBasicInfo().GetInvoiceYmmSeqNo())
                        newBasicAbstractInfo.SetStyleNo(styleInvoice.GetBasicInfo().GetStyleNo())
                        newBasicAbstractInfo.SetInsuredNo(styleInvoice.GetBasicInfo().GetInsuredNo())
                        newBasicAbstractInfo.SetInsuranceNo(styleInvoice.GetBasicInfo().GetInsuranceNo())
                        newBasicAbstractInfo.SetDPCCode(Me.imsk_DpcCode.Text)
                        newBasicAbstractInfo.SetUserCondition(Me.imsk_UserCondition.Text)
                        styleInvoice.SetBasicAbstractInfo(newBasicAbstractInfo)

                End Select
                '証特を保持しているかどうかのフラグを立てる
                '証特を保持しているかどうかの条件
                '1.事業所番号が団体代表、もしくは都道府県指定市町村名称基本情報を持っているかどうか
                '2.受給者番号に自治体名が入力済みかどうか

                For i As Integer = 0 To detailInfoList.Count - 1
                    ' Second pass: every line, add-on lines included, gets its haveSyoGu flag
                    ' before the reduction passes run.
                    Dim Detail As DetailInfo = DirectCast(detailInfoList(i), DetailInfo)
                    ' IIf evaluates both branches every time, so GetInsuranceNo and GetUserAddress
                    ' are both called. The insurance number is passed only when the line's address
                    ' is "000000".
                    Detail.SetHaveSyoguFlag( _
                        Me.haveSyoGu(Detail.GetServiceKindCode(), IIf("000000".Equals(Detail.GetUserAddress()), _
                                                                      styleInvoice.GetBasicInfo().GetInsuranceNo(), _
                                                                      Detail.GetUserAddress())))

                    ' Each line is written back as soon as its flag is set. The stored details
                    ' keep the flag even when a later step of this click aborts.
                    Me.styleInvoice.UpdateDetailInfo(Detail)
                Next

                ' Third pass: builds the bases. Add-on lines are skipped so they never count
                ' toward a base.
                For i As Integer = 0 To detailInfoList.Count - 1

                    ' Reads the line by index from the same list object that every pass of this
                    ' handler uses.
                    Dim Detail As DetailInfo = DirectCast(detailInfoList(i), DetailInfo)
                    '証特・特定診療及び原爆の場合は処理を行わない
                    If Detail.IsSyoguKsn() Then
                        Continue For
                    End If
                    If Detail.IsTokuteiSyoguKsn() Then
                        Continue For
                    ElseIf Detail.IsBaseupSienKsn Then
                        Continue For
                    End If

                    '加算相殺一覧保持のため、加算を作る時にすでにある場合は加算額を加算する。
                    If Detail.GetServiceKindCode().Equals("17") OrElse Detail.GetServiceKindCode().Equals("67") Then
                        ' The key is the kind plus the item code, so kind "17" with item "1034"
                        ' gives "171034". The reduction pass reads these maps with the kind plus
                        ' "10" plus the third and fourth characters of the reducing line's item
                        ' code. A line with item "1234" therefore reads the totals fed by item
                        ' "1034".
                        Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetServiceItemCode(), Detail.GetServiceUnitage(), gensanAbstractMap54)
                        ' Maps 51, 52 and 53 start equal to map54 for every key. They differ only
                        ' after a Misakutei result has been added to them.
                        Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetServiceItemCode(), Detail.GetServiceUnitage(), gensanAbstractMap51)
                        Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetServiceItemCode(), Detail.GetServiceUnitage(), gensanAbstractMap52)
                        Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetServiceItemCode(), Detail.GetServiceUnitage(), gensanAbstractMap53)
                    Else

                        '居宅介護など　特別地域でない障害居宅保持のため、新しく処理追加
                        If ServiceMaster.GetInstance().GetKaigoKansenTokureiService(Detail.GetServiceKindCode(), Detail.GetServiceItemCode()) = 0 Then

                            ' The line goes into map0 and kosein only when
                            ' GetKaigoKansenTokureiService returns 0. Any other return leaves
                            ' kosein unchanged, whatever the master row below says.
                            Select Case Detail.GetServiceKindCode()
                                Case "23", "26", "53"

                                    ' Key is kind plus facility type, so kind "53" with facility
                                    ' type "2" gives "532".
                                    Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetCareService.GetSearchConfiguration.GetFacilityType, Detail.GetServiceUnitage(), gensanAbstractMap0)
                                    ' kosein uses the same key as map0 here. The
                                    ' KaigoKansenTokurei reduction of a kind 23, 26 or 53 line
                                    ' therefore reads only lines of the same kind and facility
                                    ' type.
                                    Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetCareService.GetSearchConfiguration.GetFacilityType, Detail.GetServiceUnitage(), kosein)
                                Case Else
                                    ' Other kinds collect every qualifying line under one entry.
                                    ' For example, two lines of the same kind with 300 and 200
                                    ' units give that kind a kosein of 500.
                                    Me.hashAddValue(Detail.GetServiceKindCode, Detail.GetServiceUnitage, gensanAbstractMap0)
                                    Me.hashAddValue(Detail.GetServiceKindCode, Detail.GetServiceUnitage, kosein)
                            End Select

                        End If

                        'MEMO: 現在、処理をしている加算から取得する
                        Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(Detail.GetServiceKindCode(), _
                                                                       Detail.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                        ' The master row for the line's own kind, item and service month says
                        ' which reductions this line counts toward. Each flag "1" adds the line's
                        ' units to that reduction's base.
                        If Not IsNothing(GensanKasan) Then

                            '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                            If GensanKasan.GetSybsgsn.Equals("1") Then
                                ' map0 takes the units again for every matching flag. A line with
                                ' both Sybsgsn and Smbldgsn set to "1" adds its units twice to
                                ' map0, but once each to map2 and map3.
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap2)
                            End If
                            If GensanKasan.GetSmbldgsn.Equals("1") Then
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap3)
                            End If
                            If GensanKasan.GetSeikatuRiha.Equals("1") Then
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap5)
                            End If

                            ' Among these flags, only the IkouMitei base splits kind 53 by
                            ' facility type. The other flags stay keyed by kind alone, even for
                            ' kind 53.
                            If GensanKasan.GetIkouMitei.Equals("1") Then
                                Select Case Detail.GetServiceKindCode()
                                    Case "53"
                                        ' For kind 53 the IkouMitei base is kept per facility
                                        ' type. All later reads for kind 53 use the same kind plus
                                        ' facility type key.
                                        Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetCareService.GetSearchConfiguration.GetFacilityType, Detail.GetServiceUnitage(), gensanAbstractMap0)
                                        Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetCareService.GetSearchConfiguration.GetFacilityType, Detail.GetServiceUnitage(), gensanAbstractMap27)
                                    Case Else
                                        Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                        Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap27)
                                End Select
                            End If
                            If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap29)
                            End If

                            If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap30)
                            End If

                            ' Kinds 17 and 67 never reach this branch, so these three flags feed
                            ' only the percentage maps 1, 4 and 50, never maps 51 to 53.
                            If GensanKasan.GetSpecialAdder.Equals("1") Then
                                ' 特別地域加算,特別地域訪問加算等の設定
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap1)
                            End If
                            If GensanKasan.GetOfficedivision.Equals("1") Then
                                ' 事務所減算 減算中の事務所負担額を保持
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap4)
                            End If
                            If GensanKasan.GetAreadivision.Equals("1") Then
                                ' 地域減算 減算中の地域負担額を保持
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap50)
                            End If
                            If GensanKasan.GetTokuteiV.Equals("1") Then
                                ' 40 加算中の低所得者の負担額を保持
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap32)
                            End If
                            If GensanKasan.GetKansenTiaou.Equals("1") Then
                                ' 39 加算中の感染対応医の負担額を保持
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                                Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap31)
                            End If
                            'Fix START サービス別加算を使用している減算の処理を追加、新しくサービス別加算から取得した際、減算がないと動かなかったため
                        ElseIf DirectCast(Detail.GetCareService, CareService).GetControlConfiguration.GetSupplyLimitType.Equals("1") Then
                            ' Supply limit type "1" adds the units to every percentage base at
                            ' once. kosein is fed only by the lookup above, never here.
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap0)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap2)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap3)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap1)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap4)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap50)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap5)

                            ' Even on this path, kind 53 keeps its IkouMitei base split by
                            ' facility type, so reads in the IkouMitei block find the same key.
                            Select Case Detail.GetServiceKindCode()
                                Case "53"
                                    Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetCareService.GetSearchConfiguration.GetFacilityType, Detail.GetServiceUnitage(), gensanAbstractMap27)
                                Case Else
                                    Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap27)
                            End Select

                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap29)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap30)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap32)
                            Me.hashAddValue(Detail.GetServiceKindCode(), Detail.GetServiceUnitage(), gensanAbstractMap31)
                            'Fix END サービス別加算を使用している減算の処理を追加
                        Else
                            ' Without a master row and without supply limit type "1", only a kind
                            ' 53 line contributes, and only to its facility-type IkouMitei base.
                            Select Case Detail.GetServiceKindCode()
                                Case "53"
                                    Me.hashAddValue(Detail.GetServiceKindCode() & Detail.GetCareService.GetSearchConfiguration.GetFacilityType, Detail.GetServiceUnitage(), gensanAbstractMap27)
                            End Select
                        End If
                    End If
                Next

                ' FIX START 地域減算チェックの処理を追加 
                For i As Integer = 0 To detailInfoList.Count - 1
                    ' Each line gets its own builder, so no characters carry over between keys.
                    Dim strKey As StringBuilder = New StringBuilder
                    Dim num As String = ""

                    Dim mei As DetailInfo = DirectCast(detailInfoList(i), DetailInfo)

                    '特別地域の対応
                    '証特・特定診療及び原爆の場合は処理を行わない
                    If mei.IsSyoguKsn() Then
                        ' Add-on lines get no sort key, so they are never reduced or checked in
                        ' the pass below.
                        Continue For
                    End If
                    If mei.IsTokuteiSyoguKsn() Then
                        Continue For
                    ElseIf mei.IsBaseupSienKsn Then
                        Continue For
                    End If

                    ' Flag characters sit between the kind and the item code, so within one kind
                    ' they take part in the ordering before the item code does.
                    strKey.Append(mei.GetServiceKindCode)
                    ' The line counts as plain only when all twelve listed flags are "0" and
                    ' Misakutei is "0" or "2". A plain line gets "E" unless it is kind 17 or 67
                    ' with Misakutei "2"; that case gets "A" further down instead.
                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSpecialAreaAdder.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetOfficedivision.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetAreaivision.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSybsgsn.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSmbldgsn.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKansenTiaou.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetTokuteiV.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoKansenTokurei.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetIkouMitei.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSeikatuRiha.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoKsyouService.Equals("0") _
                         AndAlso DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("0") _
                         AndAlso (DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("0") _
                         OrElse DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2")) Then
                        'Fix 暴発対応
                        If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("0") _
                            OrElse ("17".Equals(mei.GetCareService().GetServiceKindCode()) = False AndAlso "67".Equals(mei.GetCareService().GetServiceKindCode()) = False) Then
                            ' "E" sits directly after the kind. For example, kind "11", item
                            ' "1111" and index 3 of 12 lines give "11E111103", with seven
                            ' characters before the two-digit index.
                            strKey.Append("E")
                        End If
                    End If

                    'FIX　減算状態を追加
                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then
                        ' Flag characters are appended in a fixed order: digits 1 to 9, then
                        ' letters A to D. A line with TokuteiV and KansenTiaou both at "2" in kind
                        ' "23" therefore gets "2323" before its item code.
                        strKey.Append("1")
                    End If

                    ' Because of the fixed append order, TokuteiV's character always comes before
                    ' KansenTiaou's in a key that has both.
                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetTokuteiV.Equals("2") Then
                        strKey.Append("2")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKansenTiaou.Equals("2") Then
                        strKey.Append("3")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSeikatuRiha.Equals("2") Then
                        strKey.Append("4")
                    End If

                    ' Unlike most flags, Sybsgsn and Smbldgsn mark the key for any value other
                    ' than "0". This matches the Not Equals("0") tests in the reduction and check
                    ' passes.
                    If Not DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSybsgsn.Equals("0") Then
                        strKey.Append("5")
                    End If
                    If Not DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSmbldgsn.Equals("0") Then
                        strKey.Append("6")
                    End If

                    ' IkouMitei marks on "1", like its reduction and check branches below; the
                    ' other flags use "2".
                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetIkouMitei.Equals("1") Then
                        strKey.Append("7")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoKsyouService.Equals("2") Then
                        strKey.Append("8")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") Then
                        strKey.Append("9")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") Then
                        ' Letter A is added only for kinds 17 and 67.
                        If "17".Equals(mei.GetCareService().GetServiceKindCode()) OrElse "67".Equals(mei.GetCareService().GetServiceKindCode()) Then
                            ' A kind 17 or 67 line with Misakutei "2" and no other flag gets "A"
                            ' in the place where other plain lines get "E".
                            strKey.Append("A")
                        End If
                    End If

                    ' "B", "C" and "D" are the last flag characters and sit right before the item
                    ' code.
                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then
                        strKey.Append("B")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetOfficedivision.Equals("2") Then
                        strKey.Append("C")
                    End If

                    If DirectCast(mei.GetCareService, CareService).GetSearchConfiguration.GetAreaivision.Equals("2") Then
                        strKey.Append("D")
                    End If

                    ' The item code ends the part of the key that decides the order. The padded
                    ' index after it only breaks ties and locates the grid row.
                    strKey.Append(mei.GetServiceItemCode)

                    'サービス種類コード＋サービス項目コードで並べる
                    '同じサービスコードの明細は元の順番で並べる
                    num = CStr((i))
                    ' Pads the index to the digit count of the list size. For example, 120 lines
                    ' give width 3 and index 5 becomes "005". Lines with equal prefixes then keep
                    ' their list order, and the index can be cut out again by a fixed width.
                    While num.Length < CStr((detailInfoList.Count)).Length
                        num = "0" & num
                    End While
                    strKey.Append(num)
                    ' SortedList.Add throws ArgumentException on a duplicate key; the index suffix
                    ' keeps every key unique even when two lines share kind, flags and item code.
                    keySet.Add(strKey.ToString(), mei)
                Next
                ' haveFlg means a reduction was confirmed on the current line in this click. brr
                ' means some line had both a confirmed reduction and a public expense slot with
                ' details. flg False stops the click after the loop without navigating.
                Dim haveFlg As Boolean = False
                Dim brr As Boolean = False
                Dim flg As Boolean = True

                ' Walks the lines in key order. The item code of every keyed line needs at least
                ' four characters, because the derived key takes its third and fourth characters.
                ' That key is built for every line, and a shorter code throws into the general
                ' catch.
                For i As Integer = 0 To keySet.Count - 1
                    ' The key order, not the list order, decides which reductions are already
                    ' written back when the next one is computed.
                    Dim JO As DetailInfo = DirectCast(keySet.GetByIndex(i), DetailInfo)
                    '明細順表示された順番に減算をチェックする
                    Dim key As String = "10" & JO.GetServiceItemCode.Substring(2, 2)

                    ' Reset for each line, so the public expense marking reacts only to a
                    ' reduction confirmed on this same line.
                    haveFlg = False

                    ' Each line gets a fresh style object, so painting one row pink never shares a
                    ' style instance with another row.
                    Dim buff As DataGridViewCellStyle = New DataGridViewCellStyle()

                    ''減算チェック　単位数０の場合（地域減算、重度等対象外）
                    If JO.GetServiceUnitage = 0 Then
                        ' A reduction is offered only for a line that still holds 0 service units.
                        ' A line confirmed on an earlier click keeps its value and goes straight
                        ' to the checks below. param serves the special area, office and area
                        ' dialogs, and each dialog rewrites all three slots.
                        Dim param(2) As String
                        Dim param03(2) As String
                        Dim tString As String = String.Empty

                        ' The row index is cut back out of the sort key at offset 7, using the
                        ' same width as the padding. So exactly seven characters must come before
                        ' the index in every key, for example kind "23", one flag character "B"
                        ' and a four-character item code. Any other key layout gives a different
                        ' grid row, or an InvalidCastException from CInt when the cut text is not
                        ' numeric.
                        Dim intPlace As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))

                        ' Kinds 17 and 67 take the Else branch, with item-keyed maps and fixed
                        ' fractions. Every other kind uses percentage bases keyed by kind.
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then
                            ' KaigoKansenTokurei works in thousandths: kosein base times unitage
                            ' divided by 1000. Results below 1 go through Math.Ceiling, so 800 × 1
                            ' / 1000 = 0.8 becomes 1, and 2400 × -1 / 1000 = -2.4 becomes -2. All
                            ' other results go through MathUtil.ToHalfAjust with 0 digits.
                            If JO.GetCareService.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then
                                ' param03 is shared by every confirmation on this line. QK0011
                                ' uses slots 0 and 1; the QK0005 dialogs also fill slot 2.
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' kosein is read with the same key the base pass wrote for this
                                ' kind. A kind with no entry reads 0, and 0 is below 1, so Ceiling
                                ' offers 0.
                                Select Case JO.GetServiceKindCode
                                    Case "23", "26", "53"
                                        ' Every negative result is below 1 and goes through
                                        ' Ceiling, which moves it toward zero instead of rounding
                                        ' it. For example, -2.6 becomes -2, not -3.
                                        If CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000 < 1 Then
                                            param03(1) = CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000))
                                        Else
                                            ' Results of 1 or more are rounded by ToHalfAjust with
                                            ' 0 digits. For example, 12000 × 5 / 1000 is exactly
                                            ' 60, and CInt then converts the already whole value.
                                            param03(1) = CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0))
                                        End If

                                    Case Else
                                        If CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000 < 1 Then
                                            param03(1) = CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000))
                                        Else
                                            param03(1) = CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0))
                                        End If

                                End Select

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0011", param03) = DialogResult.Yes Then
                                    ' Marks this line for the public expense scan at the end of
                                    ' this iteration.
                                    haveFlg = True
                                    ' The value is recomputed for each target instead of being
                                    ' kept once. kosein is written only in the base pass, so every
                                    ' recomputation equals the value shown in the dialog.
                                    Select Case JO.GetServiceKindCode
                                        Case "23", "26", "53"
                                            If CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000 < 1 Then
                                                ' Both the unitage and the service unitage take the
                                                ' result. Grid cell 2 mirrors the unitage and cell 4
                                                ' the service unitage, the same pairing the kind 17
                                                ' and 67 path uses.
                                                JO.SetUnitage(CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000)))
                                                JO.SetServiceUnitage(CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000)))
                                                ' intPlace is the line's index in detailInfoList,
                                                ' used as a grid row. This relies on spr_MeisaiList
                                                ' rows being in the same order as detailInfoList.
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000))
                                                ' Cell 13 holds the DetailInfo object itself, so the
                                                ' row keeps a reference to the updated line.
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                                ' The line is written back to the invoice at once. A
                                                ' later No or exception in this click does not undo
                                                ' it.
                                                Me.styleInvoice.UpdateDetailInfo(JO)
                                            Else
                                                JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0)))
                                                JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0)))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                                Me.styleInvoice.UpdateDetailInfo(JO)
                                            End If
                                        Case Else
                                            If CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000 < 1 Then
                                                JO.SetUnitage(CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000)))
                                                JO.SetServiceUnitage(CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000)))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                                Me.styleInvoice.UpdateDetailInfo(JO)
                                            Else
                                                JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0)))
                                                JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0)))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0))
                                                Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                                Me.styleInvoice.UpdateDetailInfo(JO)
                                            End If

                                    End Select


                                    '加算額に反映
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap32)
                                    ' Together with map32 just before it, the confirmed result is
                                    ' added to every percentage base, so every reduction computed
                                    ' after it for this kind includes it.
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap31)
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap5)
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap2)
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap3)

                                    ' Kind 53 keeps the facility-type key for map27 here as well,
                                    ' matching the reads in the IkouMitei block and its check.
                                    Select Case JO.GetServiceKindCode

                                        Case "53"
                                            Me.hashAddValue(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType, JO.GetServiceUnitage, gensanAbstractMap27)
                                        Case Else
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap27)
                                    End Select

                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                    ' kosein and maps 51 to 54 are not updated here. A second
                                    ' KaigoKansenTokurei line of the same kind therefore gets the
                                    ' same base as the first.
                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)


                                Else
                                    ' No stops the reduction pass: later lines are not processed.
                                    ' Results already confirmed on earlier lines stay written to
                                    ' the invoice. After the WK0051 check, the click ends without
                                    ' navigating.
                                    flg = False
                                    Exit For
                                End If
                            End If
                            ' Percentage reductions compute base × unitage / 100. For example,
                            ' base 1000 at unitage -10 gives -100. The dialog shows the absolute
                            ' rate, here "10％".
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetTokuteiV.Equals("2") Then
                                ' 39 40
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' With no base line fed for this kind, the map reads 0 and the
                                ' offered result is 0.
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap32(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    ' Stored through CInt, so this path is not limited to the
                                    ' Short range that the area block enforces.
                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap32(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap32(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap32(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap32(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    ' After a confirmed result, the line's own master row decides
                                    ' which other bases also take its new units. This block feeds
                                    ' only the maps of reductions that come after it here, map31
                                    ' onward. Each later block follows the same rule with one map
                                    ' fewer, so every reduction is computed on a base that already
                                    ' includes the earlier ones. Moving a block changes the bases
                                    ' the others see.
                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        ' These tests read the master row of the reducing line
                                        ' itself, not the CareService flags that selected the
                                        ' reduction. A line without a master row adds its result
                                        ' to no later base.
                                        If GensanKasan.GetKansenTiaou.Equals("1") Then
                                            ' 39 加算中の感染対応医の負担額を保持
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap31)
                                        End If
                                        If GensanKasan.GetSeikatuRiha.Equals("1") Then
                                            ' 加算中の生活介護訪問加算
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap5)
                                        End If
                                        If GensanKasan.GetSybsgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap2)
                                        End If
                                        If GensanKasan.GetSmbldgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap3)
                                        End If
                                        ' Kind 53 again writes map27 under the kind plus facility
                                        ' type key.
                                        If GensanKasan.GetIkouMitei.Equals("1") Then
                                            Select Case JO.GetServiceKindCode()
                                                Case "53"
                                                    Me.hashAddValue(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType, JO.GetServiceUnitage, gensanAbstractMap27)
                                                Case Else
                                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap27)
                                            End Select
                                        End If
                                        If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                        End If
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    ' A No on TokuteiV stops the pass before KansenTiaou or any
                                    ' later block runs for this line.
                                    flg = False
                                    Exit For
                                End If
                            End If
                            ' When one line has several of these flags, each confirmed block
                            ' overwrites the units written by the block before it. The line ends
                            ' with the last result. Earlier results survive only in the bases they
                            ' were added to.
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKansenTiaou.Equals("2") Then
                                '　39
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' At this point map31 holds the base pass total, the
                                ' KaigoKansenTokurei results of this kind, and any TokuteiV result
                                ' confirmed earlier in this click whose master row has KansenTiaou
                                ' "1".
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap31(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap31(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap31(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap31(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap31(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        If GensanKasan.GetSeikatuRiha.Equals("1") Then
                                            ' 加算中の生活介護訪問加算
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap5)
                                        End If
                                        If GensanKasan.GetSybsgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap2)
                                        End If
                                        If GensanKasan.GetSmbldgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap3)
                                        End If
                                        If GensanKasan.GetIkouMitei.Equals("1") Then
                                            Select Case JO.GetServiceKindCode()
                                                Case "53"
                                                    Me.hashAddValue(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType, JO.GetServiceUnitage, gensanAbstractMap27)
                                                Case Else
                                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap27)
                                            End Select
                                        End If
                                        If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                        End If
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    ' A No on KansenTiaou keeps this line's TokuteiV result, if
                                    ' one was confirmed, written to the invoice.
                                    flg = False
                                    Exit For
                                End If
                            End If
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSeikatuRiha.Equals("2") Then
                                '　38
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' For example, a map5 total of 1500 at unitage -20 gives -300,
                                ' with "20％" in the dialog.
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap5(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap5(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap5(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap5(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap5(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetSybsgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap2)
                                        End If
                                        If GensanKasan.GetSmbldgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap3)
                                        End If
                                        If GensanKasan.GetIkouMitei.Equals("1") Then
                                            Select Case JO.GetServiceKindCode()
                                                Case "53"
                                                    Me.hashAddValue(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType, JO.GetServiceUnitage, gensanAbstractMap27)
                                                Case Else
                                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap27)
                                            End Select
                                        End If
                                        If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                        End If
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    flg = False
                                    Exit For
                                End If
                            End If
                            If Not DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSybsgsn.Equals("0") Then
                                '　26
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' For example, a map2 total of 800 at unitage -5 gives -40. The
                                ' same base can include this line's own TokuteiV, KansenTiaou or
                                ' SeikatuRiha result when its master row allows it.
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap2(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap2(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap2(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap2(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap2(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    ' From here on, a Sybsgsn result can feed map3 and every later
                                    ' base, but never map2 again.
                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetSmbldgsn.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap3)
                                        End If
                                        If GensanKasan.GetIkouMitei.Equals("1") Then
                                            Select Case JO.GetServiceKindCode()
                                                Case "53"
                                                    Me.hashAddValue(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType, JO.GetServiceUnitage, gensanAbstractMap27)
                                                Case Else
                                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap27)
                                            End Select
                                        End If
                                        If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                        End If
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    flg = False
                                    Exit For
                                End If
                            End If
                            If Not DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSmbldgsn.Equals("0") Then
                                '　27
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap3(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap3(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap3(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap3(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap3(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetIkouMitei.Equals("1") Then
                                            Select Case JO.GetServiceKindCode()
                                                Case "53"
                                                    Me.hashAddValue(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType, JO.GetServiceUnitage, gensanAbstractMap27)
                                                Case Else
                                                    Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap27)
                                            End Select
                                        End If
                                        If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                        End If
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    flg = False
                                    Exit For
                                End If
                            End If
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetIkouMitei.Equals("1") Then
                                '　29
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' For kind 53 the base is the facility-type entry, so kind 53
                                ' lines with different facility types get separate IkouMitei
                                ' results.
                                Select Case JO.GetServiceKindCode()
                                    Case "53"
                                        param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Case Else
                                        param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                End Select

                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True
                                    ' The two cases differ only in the map27 key. Both write the
                                    ' same two unit fields and three grid cells.
                                    Select Case JO.GetServiceKindCode()
                                        Case "53"
                                            JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                            JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                            Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                            Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                            Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                        Case Else
                                            JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                            JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                            Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                            Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap27(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                            Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    End Select


                                    ' Written back once after the Select, whichever key was used.
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetKaigoKsyouService.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap29)
                                        End If
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    flg = False
                                    ' A No on IkouMitei keeps the results from TokuteiV through
                                    ' Smbldgsn already written for this line.
                                    Exit For
                                End If
                            End If

                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKaigoKsyouService.Equals("2") Then
                                '　28
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                ' map29 may already include this line's own IkouMitei result, if
                                ' its master row has KaigoKsyouService "1".
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap29(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap29(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap29(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap29(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap29(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetKaigoSatelliteTaisei.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap30)
                                        End If
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    flg = False
                                    Exit For
                                End If
                            End If
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") Then
                                '　30
                                param03(0) = DirectCast(JO.GetCareService, CareService).GetServiceName
                                param03(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap30(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"

                                '減算単位数をＤＩＣへ書き込む
                                '==================
                                If MessageBoxViewer.ShowDialog("QK0005", param03) = DialogResult.Yes Then
                                    haveFlg = True

                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap30(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap30(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap30(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap30(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetSpecialAdder.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap1)
                                        End If
                                        If GensanKasan.GetOfficedivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap4)
                                        End If
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If
                                Else
                                    flg = False
                                    Exit For
                                End If
                            End If

                            '特別地域加算
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then
                                ' Unlike the blocks above, this dialog fills param rather than
                                ' param03 and shows the rate with its sign.
                                param(0) = JO.GetServiceName
                                ' map1 includes results confirmed earlier in this pass by blocks
                                ' whose master rows have SpecialAdder "1". For example, a total of
                                ' 2000 at unitage 15 gives 300 and "15％".
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap1(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param(2) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString & "％"
                                '特別地域選択確認メッセージ表示（ＤＩＣより転記）
                                '==================================================
                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then

                                    haveFlg = True
                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap1(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap1(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap1(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap1(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)
                                    ' Only map50 takes this result afterwards.
                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If

                                Else '「いいえ」クリックの場合
                                    flg = False
                                    ' A No on special area keeps any results from the earlier
                                    ' blocks already written for this same line.
                                    Exit For
                                End If

                            End If

                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetOfficedivision.Equals("2") Then
                                ''16 「2」減算する場合
                                param(0) = JO.GetServiceName
                                ' The office base never contains this line's special area result,
                                ' because the special area block feeds only map50.
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap4(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param(2) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString & "％"
                                '事務所ヘルパー減算確認メッセージ表示
                                '==================================================
                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then

                                    haveFlg = True
                                    JO.SetUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap4(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap4(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap4(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap4(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)
                                    '　加算額に反映
                                    Dim GensanKasan As KaSanGenSanKaHi = ServiceMaster.GetInstance.GetKaSanGenSanService(JO.GetServiceKindCode(), _
                                        JO.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm())

                                    ' MEMO: キャッシュへの登録は対象サービスのみ行う
                                    If Not IsNothing(GensanKasan) Then
                                        '障害福祉サービスの交通、非交通対応のため、新しく処理追加
                                        If GensanKasan.GetAreadivision.Equals("1") Then
                                            ' Office results go only into map50, the base of the
                                            ' one reduction that comes after office.
                                            Me.hashAddValue(JO.GetServiceKindCode, JO.GetServiceUnitage, gensanAbstractMap50)
                                        End If
                                    End If

                                Else '「いいえ」クリックの場合
                                    flg = False
                                    Exit For
                                End If

                            End If

                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetAreaivision.Equals("2") Then
                                '17 「2」減算する場合
                                param(0) = JO.GetServiceName
                                ' map50 can include this line's own special area and office
                                ' results when its master row has Areadivision "1".
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap50(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param(2) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString & "％"
                                '地域ヘルパー減算確認メッセージ表示（ＤＩＣより転記）
                                '==================================================
                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then

                                    haveFlg = True
                                    ' CShort limits these two unit fields to -32768..32767. A
                                    ' larger result raises OverflowException, which ends the click
                                    ' through the general catch after earlier lines were already
                                    ' written. The grid cells take the value through CInt.
                                    JO.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap50(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    JO.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap50(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap50(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap50(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    ' No map takes the area result. It is the last reduction in
                                    ' the chain.
                                    Me.styleInvoice.UpdateDetailInfo(JO)

                                Else '「いいえ」クリックの場合
                                    flg = False
                                    Exit For
                                End If

                            End If


                        Else
                            'もし証特ケース、群予防のその位置にあるやつだったら処理
                            If CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)), 0)) < 0 Then
                                Dim param02(0) As String
                                param02(0) = JO.GetServiceKindCode
                                ' The text is resolved here from UIMessageResource and wrapped in
                                ' an InvoiceException. It therefore reaches the attention or
                                ' warning dialog below, not the InvalidDataException handler.
                                Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB017", param02).GetMessage, New System.Exception())
                            End If


                            '業務計画未策定の場合
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") Then
                                ' The dialog always shows "1％", while the value offered is the
                                ' map54 total × CareService unitage / 100. For example, a total of
                                ' 500 at unitage -1 gives -5.
                                param(0) = JO.GetServiceName
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                param(2) = "1％"

                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then
                                    '67○付サービスを除く
                                    'FIX 暴発対応
                                    If JO.GetServiceKindCode.Equals("67") = True AndAlso Me.IsWelfareTool(JO.GetServiceKindCode, JO.GetServiceItemCode, styleInvoice.GetBasicInfo().GetServiceYmm()) = False Then
                                        ' CShort limits every result on the kind 17 and 67 path to
                                        ' -32768..32767. A larger value raises OverflowException,
                                        ' which the general catch shows as an error.
                                        JO.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                        Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    End If
                                    ' Every kind 17 or 67 line gets its service unitage and grid
                                    ' cell 4 updated.
                                    JO.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)
                                    '　加算額に反映
                                    Me.hashAddValue(JO.GetServiceKindCode & key, JO.GetServiceUnitage, gensanAbstractMap51)
                                    Me.hashAddValue(JO.GetServiceKindCode & key, JO.GetServiceUnitage, gensanAbstractMap52)
                                    Me.hashAddValue(JO.GetServiceKindCode & key, JO.GetServiceUnitage, gensanAbstractMap53)

                                Else
                                    ' No on this path leaves the handler at once: flg is not set,
                                    ' WK0051 is not checked and there is no navigation. Lines
                                    ' already confirmed stay written to the invoice.
                                    Exit Sub
                                End If
                            End If

                            '特別地域加算
                            'FIX 暴発対応
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then
                                ' The special area result of kinds 17 and 67 is 100 percent of
                                ' map51. map51 can include this line's own Misakutei result.
                                param(0) = JO.GetServiceName
                                ' 100 percent of the special area base, so base 250 gives 250.
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap51.Item(JO.GetServiceKindCode & key)) * 100 / 100, 0))
                                param(2) = "100％"
                                '特別地域加算選択確認メッセージ表示（ＤＩＣより転記）
                                '==================================================
                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then
                                    '67○付サービスを除く
                                    If JO.GetServiceKindCode.Equals("67") = True AndAlso Me.IsWelfareTool(JO.GetServiceKindCode, JO.GetServiceItemCode, styleInvoice.GetBasicInfo().GetServiceYmm()) = False Then
                                        JO.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap51.Item(JO.GetServiceKindCode & key)) * 100 / 100, 0)))
                                        Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap51.Item(JO.GetServiceKindCode & key)) * 100 / 100, 0))
                                    End If
                                    JO.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap51.Item(JO.GetServiceKindCode & key)) * 100 / 100, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap51.Item(JO.GetServiceKindCode & key)) * 100 / 100, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    ' Nothing is added to maps 52 or 53 after this, so the office
                                    ' and area fractions for the same key never include the
                                    ' special area result.
                                    Me.styleInvoice.UpdateDetailInfo(JO)
                                Else
                                    ' As with Misakutei, a No returns at once, without the WK0051
                                    ' check or navigation.
                                    Exit Sub
                                End If
                            End If


                            '事務所減算
                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetOfficedivision.Equals("2") Then
                                param(0) = JO.GetServiceName
                                ' Two thirds of the office base, so base 300 gives 200. The result
                                ' is rounded by ToHalfAjust.
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap52(JO.GetServiceKindCode & key)) * 2 / 3, 0))
                                param(2) = "2/3"
                                '==================================================
                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then
                                    '67○付サービスを除く
                                    If JO.GetServiceKindCode.Equals("67") = True AndAlso Me.IsWelfareTool(JO.GetServiceKindCode, JO.GetServiceItemCode, styleInvoice.GetBasicInfo().GetServiceYmm()) = False Then
                                        JO.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap52(JO.GetServiceKindCode & key)) * 2 / 3, 0)))
                                        Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap52(JO.GetServiceKindCode & key)) * 2 / 3, 0))
                                    End If
                                    JO.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap52(JO.GetServiceKindCode & key)) * 2 / 3, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap52(JO.GetServiceKindCode & key)) * 2 / 3, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)


                                Else
                                    Exit Sub
                                End If

                            End If

                            If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetAreaivision.Equals("2") Then
                                param(0) = JO.GetServiceName
                                ' One third of the area base, so base 300 gives 100.
                                param(1) = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap53.Item(JO.GetServiceKindCode & key)) * 1 / 3, 0))
                                param(2) = "1/3"

                                '地域ヘルパー選択確認メッセージ表示
                                '==================================================
                                If MessageBoxViewer.ShowDialog("QK0005", param) = DialogResult.Yes Then
                                    '67○付サービスを除く
                                    If JO.GetServiceKindCode.Equals("67") = True AndAlso Me.IsWelfareTool(JO.GetServiceKindCode, JO.GetServiceItemCode, styleInvoice.GetBasicInfo().GetServiceYmm()) = False Then
                                        JO.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap53.Item(JO.GetServiceKindCode & key)) * 1 / 3, 0)))
                                        Me.spr_MeisaiList.Rows(intPlace).Cells(2).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap53.Item(JO.GetServiceKindCode & key)) * 1 / 3, 0))
                                    End If
                                    JO.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(gensanAbstractMap53.Item(JO.GetServiceKindCode & key)) * 1 / 3, 0)))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(4).Value = CInt(MathUtil.ToHalfAjust(CLng(gensanAbstractMap53.Item(JO.GetServiceKindCode & key)) * 1 / 3, 0))
                                    Me.spr_MeisaiList.Rows(intPlace).Cells(13).Value = JO
                                    Me.styleInvoice.UpdateDetailInfo(JO)


                                Else
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If

                    '公費時の処理
                    If Not JO.GetCareService.GetSearchConfiguration.GetSybsgsn.Equals("0") Then

                        '証特・原爆の場合は処理を行わない
                        '訪看の時は対象外、コード[17]
                        '訪看Ｉは対象外、コード[67]
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            ' This chain runs for every non-add-on line, computed in this click or
                            ' earlier. Of Sybsgsn, Smbldgsn, SeikatuRiha, IkouMitei,
                            ' KaigoKsyouService and KaigoSatelliteTaisei, only the first flag that
                            ' matches is checked. A CareService unitage of 0 skips the size check,
                            ' but the public expense scan still runs.
                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' Not binds looser than >, so this reads Not (recomputed > current
                                ' units). WK0038 is thrown when the value recomputed from the
                                ' final base is above the line's units. For example, a recomputed
                                ' -80 against a line holding -100 throws.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap2.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then
                                Else
                                    'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                    Dim param03(3) As String
                                    ' Message parameters are the adjustment name, the recomputed
                                    ' value, the absolute rate and the kind code.
                                    param03(0) = Sybsgsn_Name

                                    param03(1) =
                                        MathUtil.ToHalfAjust( _
                                            CLng(gensanAbstractMap2.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    param03(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                    param03(3) = JO.GetServiceKindCode

                                    ' Thrown as an InvoiceException with the resolved message. The
                                    ' click ends before later lines in key order are reduced, and
                                    ' results already confirmed stay written.
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param03).GetMessage, New System.Exception())
                                End If
                            End If

                            Dim fg As String = String.Empty
                            ' Decodes the grid row from the key the same way as intPlace; this row
                            ' is repainted when marked.
                            Dim place As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            ' Public expense slots are numbered from 1; tt - 1 turns the slot
                            ' number into the list index.
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                'Fix 事業所集約できず 
                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                                                                          JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                ' IsDetails alone does not mark the row; haveFlg must also be set
                                ' on this line.
                                If publicManage.IsDetails Then

                                    ' A slot with details, together with a reduction confirmed on
                                    ' this same line in this click, marks the row pink. It stores
                                    ' the pink flag, sets brr and flg, and stops scanning slots.
                                    ' Lines computed on an earlier click never take this path,
                                    ' because haveFlg is only set by a Yes answer.
                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        ' flg is set together with brr, so WK0051 is always raised
                                        ' before flg is tested for these rows.
                                        flg = False

                                        ' The pink flag is stored on the detail and written back,
                                        ' so it stays on the line even though the click then ends
                                        ' with WK0051.
                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        ' place is decoded from the key exactly like intPlace. The
                                        ' pink style replaces the row's whole default style.
                                        Me.spr_MeisaiList.Rows(place).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        ' One matching slot is enough, and the remaining slots are
                                        ' not examined.
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    ElseIf Not JO.GetCareService.GetSearchConfiguration.GetSmbldgsn.Equals("0") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' Reached only when Sybsgsn is "0". WK0038 is thrown when map3's
                                ' recomputed value is above the line's units, the same direction
                                ' as the Sybsgsn check.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap3.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then

                                Else
                                    'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                    Dim param02(3) As String
                                    param02(0) = Smbldgsn_Name
                                    param02(1) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap3.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    param02(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                    param02(3) = JO.GetServiceKindCode
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param02).GetMessage, New System.Exception())
                                End If
                            End If
                            Dim fg As String = String.Empty
                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            ' As in the Sybsgsn branch, slots are read by index up to
                            ' PublicExpenseMaxCount. Each kind's list must hold that many entries
                            ' when no earlier slot matches.
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)

                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSeikatuRiha.Equals("2") Then
                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' No block after SeikatuRiha feeds map5, so a line computed in
                                ' this same iteration passes this check.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap5.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then
                                Else
                                    'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                    Dim param02(3) As String
                                    param02(0) = Seiriha_Name
                                    param02(1) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap5.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    param02(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                    param02(3) = JO.GetServiceKindCode

                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param02).GetMessage, New System.Exception())
                                End If
                            End If

                            Dim fg As String = String.Empty
                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then
                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetIkouMitei.Equals("1") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then
                            Select Case JO.GetServiceKindCode()
                                Case "53"

                                    If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                        ' Kind 53 is checked against its facility-type entry, the
                                        ' same key its IkouMitei block used.
                                        If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap27.Item(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then
                                        Else
                                            'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                            Dim param02(3) As String
                                            param02(0) = Ikoumitei_Name
                                            param02(1) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap27.Item(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                            param02(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                            param02(3) = JO.GetServiceKindCode

                                            Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param02).GetMessage, New System.Exception())
                                        End If
                                    End If
                                    Dim fg As String = String.Empty
                                    Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                    For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                        Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                            JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                        If publicManage.IsDetails Then
                                            If haveFlg = True Then
                                                ' MEMO: 公費が見つかった場合の処理
                                                brr = True
                                                flg = False

                                                JO.SetPinkFlag(True)
                                                buff.BackColor = Color.Pink
                                                Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                                Me.styleInvoice.UpdateDetailInfo(JO)
                                                Exit For
                                            End If
                                        End If
                                    Next
                                Case Else
                                    If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                        If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap27.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then
                                        Else
                                            'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                            Dim param02(3) As String
                                            param02(0) = Ikoumitei_Name
                                            param02(1) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap27.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                            param02(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                            param02(3) = JO.GetServiceKindCode

                                            Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param02).GetMessage, New System.Exception())
                                        End If
                                    End If
                                    Dim fg As String = String.Empty
                                    Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                    For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                        Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                            JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                        If publicManage.IsDetails Then


                                            If haveFlg = True Then
                                                ' MEMO: 公費が見つかった場合の処理
                                                brr = True
                                                flg = False

                                                JO.SetPinkFlag(True)
                                                buff.BackColor = Color.Pink
                                                Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                                Me.styleInvoice.UpdateDetailInfo(JO)
                                                Exit For
                                            End If
                                        End If
                                    Next
                            End Select
                        End If

                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKaigoKsyouService.Equals("2") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then
                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap29.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then
                                Else
                                    'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                    Dim param02(3) As String
                                    param02(0) = KsySvsGsn_Name
                                    param02(1) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap29.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    param02(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                    param02(3) = JO.GetServiceKindCode

                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param02).GetMessage, New System.Exception())
                                End If
                            End If
                            Dim fg As String = String.Empty
                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap30.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) > JO.GetServiceUnitage Then
                                Else
                                    'WK0038 減算された単位数が加算の単位数より大きい値を設定保持
                                    Dim param02(3) As String
                                    param02(0) = StrMsbGsn_Name
                                    param02(1) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap30.Item(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    param02(2) = Math.Abs(DirectCast(JO.GetCareService, CareService).GetUnitage) & "％"
                                    param02(3) = JO.GetServiceKindCode

                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0038", param02).GetMessage, New System.Exception())
                                End If
                            End If
                            Dim fg As String = String.Empty
                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If

                    '加算相殺チェック（サービス別加算区分　=　⇒２：相殺区分）（減算する場合を見る）

                    '特別地域加算
                    If DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then

                        ' Second chain, again first match only: special area, office division,
                        ' area division, TokuteiV, KansenTiaou, KaigoKansenTokurei. For kinds 17
                        ' and 67 the percentage check is replaced by the ElseIf fraction check on
                        ' map54.
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' This chain tests the opposite direction from WK0038. The error
                                ' is raised when the recomputed value is below the line's units.
                                ' For example, base 1000 at unitage -10 gives -100, and a line
                                ' holding -50 then throws WKB050.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap1.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) < JO.GetServiceUnitage Then
                                Else
                                    ' WKB050 takes two parameters: the kind code and the signed
                                    ' rate.
                                    Dim param02(1) As String
                                    param02(0) = JO.GetServiceKindCode.ToString()
                                    param02(1) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString & "％"
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB050", param02).GetMessage, New System.Exception())

                                End If
                            End If

                            Dim fg As String = String.Empty
                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * 100 / 100, 0) < JO.GetServiceUnitage Then
                            ' For kinds 17 and 67 the check compares map54 at 100 percent, the
                            ' total before any Misakutei result. For example, a total of 250
                            ' against a line holding 300 throws.
                            Dim param02(1) As String
                            param02(0) = JO.GetServiceKindCode.ToString()
                            param02(1) = "100％"
                            Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB050", param02).GetMessage, New System.Exception())
                        End If

                        '事務所集約チェック
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetOfficedivision.Equals("2") Then

                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' For example, an office total of 600 at unitage -10 gives -60, so
                                ' a line holding -40 throws WKB060.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap4.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) < JO.GetServiceUnitage Then
                                Else
                                    Dim param02(1) As String
                                    param02(0) = JO.GetServiceKindCode.ToString()
                                    param02(1) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString & "％"
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB060", param02).GetMessage, New System.Exception())
                                End If
                            End If
                            Dim fg As String = String.Empty

                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * 2 / 3, 0) < JO.GetServiceUnitage Then
                            ' Two thirds of map54: a total of 300 gives 200, so a line holding 201
                            ' throws WKB060 with "2/3".
                            Dim param02(1) As String
                            param02(0) = JO.GetServiceKindCode.ToString()
                            param02(1) = "2/3"
                            Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB060", param02).GetMessage, New System.Exception())
                        End If

                        '地域減算チェック
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetAreaivision.Equals("2") Then

                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' The area check follows the office check, using map50 and WKB061.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap50.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) < JO.GetServiceUnitage Then
                                Else
                                    Dim param02(1) As String
                                    param02(0) = JO.GetServiceKindCode.ToString()
                                    param02(1) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString & "％"
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB061", param02).GetMessage, New System.Exception())
                                End If
                            End If

                            Dim fg As String = String.Empty

                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf MathUtil.ToHalfAjust(CLng(gensanAbstractMap54.Item(JO.GetServiceKindCode & key)) * 1 / 3, 0) < JO.GetServiceUnitage Then
                            ' One third of map54: a total of 300 gives 100, so a line holding 101
                            ' throws WKB061 with "1/3".
                            Dim param02(1) As String
                            param02(0) = JO.GetServiceKindCode.ToString()
                            param02(1) = "1/3"
                            Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WKB061", param02).GetMessage, New System.Exception())
                        End If

                        '特定事業所加算
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetTokuteiV.Equals("2") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then

                                ' WK0075 takes the kind code, the signed unitage and the
                                ' recomputed value.
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap32.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) < JO.GetServiceUnitage Then
                                Else
                                    ' Unlike WKB050 to WKB061, WK0075 gets three parameters.
                                    Dim param02(2) As String
                                    param02(0) = JO.GetServiceKindCode.ToString()
                                    param02(1) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString()
                                    param02(2) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap32.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    'WK0075
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0075", param02).GetMessage, New System.Exception())
                                End If
                            End If
                            Dim fg As String = String.Empty

                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        '感染対応医療加算
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKansenTiaou.Equals("2") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                If Not MathUtil.ToHalfAjust(CLng(gensanAbstractMap31.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0) < JO.GetServiceUnitage Then
                                Else

                                    Dim param02(2) As String
                                    param02(0) = JO.GetServiceKindCode.ToString()
                                    param02(1) = DirectCast(JO.GetCareService, CareService).GetUnitage.ToString()
                                    param02(2) = MathUtil.ToHalfAjust(CLng(gensanAbstractMap31.Item(JO.GetServiceKindCode.ToString())) * DirectCast(JO.GetCareService, CareService).GetUnitage / 100, 0)
                                    ' WK0076 follows WK0075, using map31 for KansenTiaou.
                                    Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0076", param02).GetMessage, New System.Exception())
                                End If
                            End If

                            Dim fg As String = String.Empty

                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                If publicManage.IsDetails Then


                                    If haveFlg = True Then
                                        ' MEMO: 公費が見つかった場合の処理
                                        brr = True
                                        flg = False

                                        JO.SetPinkFlag(True)
                                        buff.BackColor = Color.Pink
                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        '居宅介護重度訪問
                    ElseIf DirectCast(JO.GetCareService, CareService).GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then

                        '証特・特定診療及び原爆の場合は処理を行わない
                        If Not JO.GetServiceKindCode.Equals("17") AndAlso Not JO.GetServiceKindCode.Equals("67") Then

                            ' Uses the same thousandths and Ceiling-below-1 rule as the
                            ' computation above. A value confirmed there therefore passes here,
                            ' unless kosein changed after it was computed.
                            If Not DirectCast(JO.GetCareService, CareService).GetUnitage.Equals(0) Then
                                ' One parameter array serves both kosein key forms and both
                                ' rounding paths.
                                Dim param02(1) As String
                                Select Case JO.GetServiceKindCode()
                                    Case "23", "26", "53"

                                        If CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000 < 1 Then
                                            ' Not binds looser than <, so WK0077 is raised when
                                            ' the recomputed value is below the line's units. For
                                            ' example, a recomputed -3 against a line holding -2
                                            ' throws.
                                            If Not Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000) < JO.GetServiceUnitage Then
                                            Else
                                                param02(0) = JO.GetServiceKindCode.ToString()
                                                param02(1) = Math.Ceiling(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000)
                                                'WK0077
                                                Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0077", param02).GetMessage, New System.Exception())
                                            End If

                                            Dim fg As String = String.Empty

                                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                                If publicManage.IsDetails Then


                                                    If haveFlg = True Then
                                                        ' MEMO: 公費が見つかった場合の処理
                                                        brr = True
                                                        flg = False

                                                        JO.SetPinkFlag(True)
                                                        buff.BackColor = Color.Pink
                                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        Else
                                            If Not MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0) < JO.GetServiceUnitage Then
                                            Else

                                                param02(0) = JO.GetServiceKindCode.ToString()
                                                param02(1) = MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode & JO.GetCareService.GetSearchConfiguration.GetFacilityType)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0)
                                                Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0077", param02).GetMessage, New System.Exception())
                                            End If

                                            Dim fg As String = String.Empty

                                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                                If publicManage.IsDetails Then


                                                    If haveFlg = True Then
                                                        ' MEMO: 公費が見つかった場合の処理
                                                        brr = True
                                                        flg = False

                                                        JO.SetPinkFlag(True)
                                                        buff.BackColor = Color.Pink
                                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Case Else
                                        If CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000 < 1 Then
                                            If Not Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000) < JO.GetServiceUnitage Then
                                            Else
                                                param02(0) = JO.GetServiceKindCode.ToString()
                                                param02(1) = Math.Ceiling(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000)
                                                'WK0077
                                                Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0077", param02).GetMessage, New System.Exception())
                                            End If

                                            Dim fg As String = String.Empty

                                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                                If publicManage.IsDetails Then


                                                    If haveFlg = True Then
                                                        ' MEMO: 公費が見つかった場合の処理
                                                        brr = True
                                                        flg = False

                                                        JO.SetPinkFlag(True)
                                                        buff.BackColor = Color.Pink
                                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        Else
                                            If Not MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0) < JO.GetServiceUnitage Then
                                            Else

                                                param02(0) = JO.GetServiceKindCode.ToString()
                                                param02(1) = MathUtil.ToHalfAjust(CLng(kosein(JO.GetServiceKindCode)) * DirectCast(JO.GetCareService, CareService).GetUnitage / 1000, 0)
                                                Throw New Business.Invoice.TO.InvoiceException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("WK0077", param02).GetMessage, New System.Exception())
                                            End If

                                            Dim fg As String = String.Empty

                                            Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                            For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                                Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                                    JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                                If publicManage.IsDetails Then


                                                    If haveFlg = True Then
                                                        ' MEMO: 公費が見つかった場合の処理
                                                        brr = True
                                                        flg = False

                                                        JO.SetPinkFlag(True)
                                                        buff.BackColor = Color.Pink
                                                        Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                                        Me.styleInvoice.UpdateDetailInfo(JO)
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                End Select
                            Else

                                ' With a CareService unitage of 0 there is no size check, but the
                                ' public expense marking still runs.
                                Dim fg As String = String.Empty

                                Dim kk As Integer = CInt(keySet.GetKey(i).ToString().Substring(7, CStr((detailInfoList.Count)).Length))
                                For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                    Dim publicManage As PublicExpenseService = DirectCast(styleInvoice.GetUsePublicExpenseServiceList( _
                                        JO.GetServiceKindCode())(tt - 1), PublicExpenseService)
                                    If publicManage.IsDetails Then


                                        If haveFlg = True Then
                                            ' MEMO: 公費が見つかった場合の処理
                                            brr = True
                                            flg = False

                                            JO.SetPinkFlag(True)
                                            buff.BackColor = Color.Pink
                                            Me.spr_MeisaiList.Rows(kk).DefaultCellStyle = buff
                                            Me.styleInvoice.UpdateDetailInfo(JO)
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If

                    End If

                Next


                '減算と公費が重なった場合はエラーとする
                If brr = True Then

                    ' Raised before flg is tested. brr and flg are always set together, so any
                    ' pink row ends the click with WK0051. The pink rows and their flags are
                    ' already stored at this point.
                    Throw New InvalidDataException("WK0051")

                End If

                ' With brr False, flg can only be False after a No answer ended the pass, so no
                ' further dialog is shown here.
                If flg = False Then
                    Exit Sub
                End If

                '合計単位数は0以外のチェック
                styleInvoice.CheckTotalServiceUnitage()

                '療養介護の場合のみ処理
                If currentMode <> PageMode.Reference Then
                    ' Both steps cast to OptionStyleInvoice. For any other invoice the cast fails
                    ' and the catch ignores it. Exceptions from the two updates stop the move to
                    ' the next page.
                    Try
                        Dim optionInvoice As OptionStyleInvoice = DirectCast(styleInvoice, OptionStyleInvoice)

                        If optionInvoice.ExistsrecuperationEmergency() Then
                            ' Each update runs only when its own Exists check reports an entry.
                            optionInvoice.UpdateRecuperationEmergency()
                        End If

                        If optionInvoice.ExistsrecuperationEmergencySyotei() Then
                            optionInvoice.UpdateRecuperationEmergencySyotei()
                        End If
                    Catch ex As Exception
                        '例外時はなにもしない
                        If TypeOf styleInvoice Is OptionStyleInvoice Then Throw
                    End Try
                End If

                '証特処理を行う
                If currentMode <> PageMode.Reference Then
                    ' The three add-on families are rebuilt only after all reductions are written
                    ' back. Each is removed first, and the facility-type variant is used when the
                    ' invoice has such a detail.
                    Call Me.RemoveSyoguksnService()
                    ' Remove runs first in each pair, so the add-on lines are rebuilt from the
                    ' current details on every click.
                    If styleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
                        Me.AddSyoguksnServiceForFacilityType()
                    Else
                        Me.AddSyoguksnService()
                    End If
                    Call Me.RemoveTktSyoguksnService()
                    If styleInvoice.ExistsFacilityTypeTktSyoguksnDetail() Then
                        Me.AddTktSyoguksnServiceForFacilityType()
                    Else
                        Me.AddTokuteiSyoguksnService()
                    End If
                    Call Me.RemoveBaseupksnService()
                    If styleInvoice.ExistsFacilityTypeBaseUpksnDetail() Then
                        Me.AddBaseUpksnServiceForFacilityType()
                    Else
                        Me.AddBaseUpksnService()
                    End If
                End If

                '共同生活 訪問 短期  短期入所(空き)　重度障害(空き)　生活愛護施設（自立） 活動支援センター
                If styleInvoice.GetBasicInfo().GetStyleNo() = "07" _
                    OrElse styleInvoice.GetBasicInfo().GetStyleNo() = "18" _
                    OrElse styleInvoice.GetBasicInfo().GetStyleNo() = "19" _
                    OrElse styleInvoice.GetBasicInfo().GetStyleNo() = "08" _
                    OrElse styleInvoice.GetBasicInfo().GetStyleNo() = "09" _
                    OrElse styleInvoice.GetBasicInfo().GetStyleNo() = "31" _
                    OrElse styleInvoice.GetBasicInfo().GetStyleNo() = "10" Then

                    ' ※症特・特定診療・社福特減は公費からの値を他の費用と合算処理
                    Dim totalInfoList As IList = styleInvoice.CreateTotalInfo()
                    ' Always true inside this branch. The totals were already created above either
                    ' way.
                    If Me.currentMode <> PageMode.Reference Then
                        ' Same rule as before: a non-OptionStyleInvoice is ignored, and the totals
                        ' are still recalculated; a failure in the three Calc calls stops the move.
                        Try
                            ' The three Calc calls run in this order on the same totalInfoList,
                            ' before the sums below are taken.
                            Dim newOptionInvoice As OptionStyleInvoice = DirectCast(styleInvoice, OptionStyleInvoice)
                            newOptionInvoice.CalcSyoguksn(totalInfoList)
                            newOptionInvoice.CalcTktSyoguksn(totalInfoList)
                            newOptionInvoice.CalcBaseUpksn(totalInfoList)
                        Catch ex As Exception
                            'オプションスタイルインボイスでない時は何もしない
                            If TypeOf styleInvoice Is OptionStyleInvoice Then Throw
                        End Try
                    End If


                    ' Basic info is read once and passed to every public expense combination check
                    ' in the loop.
                    Dim basic As BasicInfo = Me.styleInvoice.GetBasicInfo()
                    Dim detailInfo1List As IList = Nothing
                    Dim detailInfo2List As IList = Nothing
                    Dim detailInfo3List As IList = Nothing

                    Dim detailInfo4List As IList = Nothing
                    Dim detailInfo5List As IList = Nothing
                    Dim detailInfo6List As IList = Nothing

                    Dim detailInfoBaseUp1List As IList = Nothing
                    Dim detailInfoBaseUp2List As IList = Nothing
                    Dim detailInfoBaseUp3List As IList = Nothing
                    ' A Long accumulator, passed as is to SetServiceUnitage and
                    ' SetPublicExpenseServiceUnitage.
                    Dim serviceUnitage As Long

                    ' With the facility-type split, lists 1 to 3 hold one band each. Otherwise
                    ' list 1 comes from the call without a band, and lists 2 and 3 get a single
                    ' Nothing entry. Every list is read at the index of the total row, so each
                    ' needs an entry for every total row it is read with.
                    If Me.styleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
                        detailInfo1List = Me.styleInvoice.GetDetailInfoListForSyoguksn(1) '障害区分なしもしくは特別区なし
                        detailInfo2List = Me.styleInvoice.GetDetailInfoListForSyoguksn(2) '障害区分おもしくは障害区分一
                        detailInfo3List = Me.styleInvoice.GetDetailInfoListForSyoguksn(3) '障害区分二～六
                    Else
                        detailInfo1List = Me.styleInvoice.GetDetailInfoListForSyoguksn()
                        detailInfo2List = New ArrayList
                        detailInfo2List.Add(Nothing)
                        detailInfo3List = New ArrayList
                        detailInfo3List.Add(Nothing)
                    End If
                    If Me.styleInvoice.ExistsFacilityTypeTktSyoguksnDetail() Then
                        detailInfo4List = Me.styleInvoice.GetDetailInfoListForTktSyoguksn(1) '障害区分なしもしくは特別区なし
                        detailInfo5List = Me.styleInvoice.GetDetailInfoListForTktSyoguksn(2) '障害区分おもしくは障害区分一
                        detailInfo6List = Me.styleInvoice.GetDetailInfoListForTktSyoguksn(3) '障害区分二～六
                    Else
                        detailInfo4List = Me.styleInvoice.GetDetailInfoListForTokuteiSyoguksn()
                        detailInfo5List = New ArrayList
                        detailInfo5List.Add(Nothing)
                        detailInfo6List = New ArrayList
                        detailInfo6List.Add(Nothing)
                    End If
                    If Me.styleInvoice.ExistsFacilityTypeBaseUpksnDetail Then
                        detailInfoBaseUp1List = Me.styleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                        detailInfoBaseUp2List = Me.styleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                        detailInfoBaseUp3List = Me.styleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                    Else
                        detailInfoBaseUp1List = Me.styleInvoice.GetDetailInfoListForBaseUpksn()
                        detailInfoBaseUp2List = New ArrayList
                        detailInfoBaseUp2List.Add(Nothing)
                        detailInfoBaseUp3List = New ArrayList
                        detailInfoBaseUp3List.Add(Nothing)
                    End If

                    ' The three scratch details are reused for every total row. Their service
                    ' units and every slot from 1 to PublicExpenseMaxCount are set again each
                    ' iteration, so no sums carry over between rows.
                    serviceUnitage = 0
                    Dim detailInfo1 As New DetailInfo
                    Dim detailInfo2 As New DetailInfo
                    Dim detailInfo3 As New DetailInfo

                    ' One iteration per total row from CreateTotalInfo. The index selects the
                    ' matching entry in all nine lists.
                    For i As Integer = 0 To totalInfoList.Count - 1
                        Dim total As TotalInfo = DirectCast(totalInfoList.Item(i), TotalInfo)
                        ' Each present detail is checked for its public expense combination before
                        ' its units are summed. A throw here ends the click through the catch.
                        If Not IsNothing(detailInfo1List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfo1List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfo2List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfo2List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfo3List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfo3List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfo4List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfo4List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfo5List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfo5List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfo6List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfo6List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfoBaseUp1List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfoBaseUp1List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfoBaseUp2List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfoBaseUp2List.Item(i), DetailInfo))
                        End If
                        If Not IsNothing(detailInfoBaseUp3List.Item(i)) Then
                            Me.CheckPublicExpenseCombination(basic, DirectCast(detailInfoBaseUp3List.Item(i), DetailInfo))
                        End If
                        ' Sums the bands of each family: lists 1 to 3 go to detailInfo1, lists 4
                        ' to 6 to detailInfo2, and the base up lists to detailInfo3. For example,
                        ' 120 + 80 + 0 units give 200.
                        serviceUnitage = 0
                        ' A Nothing entry counts as zero, so a family with no band details gives 0
                        ' units.
                        If Not IsNothing(detailInfo1List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfo1List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        If Not IsNothing(detailInfo2List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfo2List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        If Not IsNothing(detailInfo3List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfo3List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        detailInfo1.SetServiceUnitage(serviceUnitage)

                        serviceUnitage = 0
                        If Not IsNothing(detailInfo4List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfo4List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        If Not IsNothing(detailInfo5List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfo5List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        If Not IsNothing(detailInfo6List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfo6List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        detailInfo2.SetServiceUnitage(serviceUnitage)

                        serviceUnitage = 0
                        If Not IsNothing(detailInfoBaseUp1List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfoBaseUp1List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        If Not IsNothing(detailInfoBaseUp2List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfoBaseUp2List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        If Not IsNothing(detailInfoBaseUp3List(i)) Then
                            serviceUnitage = serviceUnitage + DirectCast(detailInfoBaseUp3List.Item(i), DetailInfo).GetServiceUnitage
                        End If
                        detailInfo3.SetServiceUnitage(serviceUnitage)


                        ' The same sums per public expense slot, numbered from 1 like
                        ' GetPublicExpenseServiceUnitage.
                        For tt As Short = 1 To Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount
                            '---------------------------------------------------------------
                            '処遇改善加算
                            serviceUnitage = 0
                            If Not IsNothing(detailInfo1List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfo1List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            If Not IsNothing(detailInfo2List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfo2List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            If Not IsNothing(detailInfo3List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfo3List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If

                            detailInfo1.SetPublicExpenseServiceUnitage(serviceUnitage, tt)

                            '特定処遇改善加算
                            serviceUnitage = 0
                            If Not IsNothing(detailInfo4List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfo4List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            If Not IsNothing(detailInfo5List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfo5List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            If Not IsNothing(detailInfo6List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfo6List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If

                            detailInfo2.SetPublicExpenseServiceUnitage(serviceUnitage, tt)

                            'ベースアップ等支援加算
                            serviceUnitage = 0
                            If Not IsNothing(detailInfoBaseUp1List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfoBaseUp1List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            If Not IsNothing(detailInfoBaseUp2List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfoBaseUp2List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            If Not IsNothing(detailInfoBaseUp3List(i)) Then
                                serviceUnitage = serviceUnitage + DirectCast(detailInfoBaseUp3List(i), DetailInfo).GetPublicExpenseServiceUnitage(tt)
                            End If
                            detailInfo3.SetPublicExpenseServiceUnitage(serviceUnitage, tt)
                        Next
                        ' CalcTotalInfo returns the total to store, and the returned object is
                        ' what UpdateTotalInfo receives.
                        total = styleInvoice.CalcTotalInfo(total, detailInfo1, detailInfo2, detailInfo3)
                        ' Stores the recalculated row. The next iteration reuses the scratch
                        ' details, whose fields are all overwritten first.
                        Me.styleInvoice.UpdateTotalInfo(total)
                    Next
                End If
            End If
            ' Reached directly in reference mode, and after all checks otherwise. An exception
            ' here also skips the two flags below.
            observable.NotifyNextPage(PageTransition.NextPage)

            ' Set only after NotifyNextPage returned normally.
            serviceFirstFlg = False
            ' flgNext is set only here, so a click that returns early or fails leaves it
            ' unchanged.
            flgNext = True

        Catch ex As InvalidDataException
            ' InvalidDataException carries the message code, its parameters and, optionally, the
            ' control to focus.
            Util.MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            ' Focus moves only when the exception names a control. None of the
            ' InvalidDataExceptions constructed directly in this handler passes one.
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If

        Catch ex As Business.Invoice.TO.InvoiceException
            ' dialogKind "警告" selects the attention dialog, and every other kind the warning
            ' dialog. The InvoiceExceptions thrown above are built with text from
            ' UIMessageResource.
            If ex.dialogKind = "警告" Then
                Util.MessageBoxViewer.ShowAttentionDialog(ex)
            Else
                Util.MessageBoxViewer.ShowWarningDialog(ex)
            End If

        Catch ex As Exception
            ' Everything else ends here as an error dialog. This includes OverflowException from
            ' CShort and InvalidCastException from CInt on a decoded key.
            Util.MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub

#End Region

End Class
End Namespace
