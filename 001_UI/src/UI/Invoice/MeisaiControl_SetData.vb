' Fills the invoice detail (明細) entry screen from transfer objects and tracks whether the current
' row has been edited. SetData is the public entry point. On a normal call it stores the invoice
' TO in the styleInvoice field and lays out the screen. On the return path (flgNext) it only
' removes certain auto-added services. SetTOToForm and IsWelfareTool both read that styleInvoice
' field, and IsWelfareTool branches on style number "27" to pick the master lookup. SetEditFlg and
' IsEditOk share the isEdit flag, while AddSyoguksnService and AddTokuteiSyoguksnService combine
' the invoice's detail list with newSyoguksnList to append one extra detail per service kind.
Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>明細情報TOを画面項目に設定する</summary>
    ''' <param name="toDetailInfo">明細情報TO</param>
    ''' <remarks>明細情報TOを画面項目に設定する</remarks>
    ''' <history>
    ''' 　2013/03/xx 新規作成
    ''' </history>
    Private Sub SetTOToForm(ByVal toDetailInfo As Business.Invoice.TO.DetailInfo)

        ' サービスコード
        imsk_ServiceCode.Text = toDetailInfo.GetServiceCode

        ' サービス名称
        lbl_ServiceMeisyo.Text = DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceName

        ' 単位数
        If IsWelfareTool(DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode, _
                       DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceItemCode, _
                       styleInvoice.GetBasicInfo.GetServiceYmm) Then
            ' 福祉用具のサービスコードはサービスの単位数を設定する
            inm_UnitAge.Text = toDetailInfo.GetServiceUnitage
        Else
            ' 福祉用具以外のサービスコードは明細の単位数を設定する
            inm_UnitAge.Text = toDetailInfo.GetUnitage
        End If

        ' 回数
        inm_ServiceCount.Text = toDetailInfo.GetServiceCount

        ' 公費
        inm_PublicExpenseCount1.Text = toDetailInfo.GetPublicExpenseCount(1)
        inm_PublicExpenseCount2.Text = toDetailInfo.GetPublicExpenseCount(2)
        inm_PublicExpenseCount3.Text = toDetailInfo.GetPublicExpenseCount(3)

        ' 公費単位数
        If toDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder = "2" OrElse _
            (toDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision = "2" AndAlso _
             toDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision = "2") OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetSybsgsn = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetSmbldgsn = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetKansenTiaou = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetTokuteiV = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKansenTokurei() = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetIkouMitei = "1" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetSeikatuRiha() = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKsyouService() = "2" OrElse _
            toDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoSatelliteTaisei() = "2" OrElse _
            (toDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei = "2" AndAlso _
            (DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode = "17" OrElse _
            DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode = "67")) OrElse _
            IsWelfareTool(toDetailInfo.GetServiceKindCode, _
                          toDetailInfo.GetServiceItemCode, _
                          styleInvoice.GetBasicInfo.GetServiceYmm) Then
            ' Reached when any search-configuration flag above is set (most are compared with "2",
            ' GetIkouMitei with "1") or when the detail counts as a welfare tool. Only then do the
            ' three public-expense unitages come from the detail. IsWelfareTool is called here
            ' with the detail's own kind and item codes and throws InvalidDataException if the
            ' master has no such service, so a missing master row aborts the whole form fill.
            inm_PublicExpenseServiceUnitage1.Text = toDetailInfo.GetPublicExpenseServiceUnitage(1)
            inm_PublicExpenseServiceUnitage2.Text = toDetailInfo.GetPublicExpenseServiceUnitage(2)
            inm_PublicExpenseServiceUnitage3.Text = toDetailInfo.GetPublicExpenseServiceUnitage(3)
        Else
            ' In every other case the three public-expense unitage boxes are forced to "0",
            ' whatever the detail holds.
            inm_PublicExpenseServiceUnitage1.Text = "0"
            inm_PublicExpenseServiceUnitage2.Text = "0"
            inm_PublicExpenseServiceUnitage3.Text = "0"
        End If

        ' 集計用時間数
        inm_CTime.Text = toDetailInfo.GetRecapitulationTime

        ' 集計用サービス日付
        imsk_RecapitulationDate.Text = toDetailInfo.GetRecapitulationDate

        ' 集計用福祉用具コード
        If styleInvoice.GetBasicInfo.GetServiceYmm >= "201804" Then
            'サービス年月が2018年4月以降の場合
            If toDetailInfo.GetRecapitulationWelfareTools.Length >= 13 Then
                '入力された値の12桁目まで設定とする
                imsk_FukushiNo.Text = toDetailInfo.GetRecapitulationWelfareTools.Substring(0, 12)
            Else
                '入力された値をそのまま設定とする
                imsk_FukushiNo.Text = toDetailInfo.GetRecapitulationWelfareTools
            End If
        Else
            'サービス年月が2018年4月より前の場合
            imsk_FukushiNo.Text = toDetailInfo.GetRecapitulationWelfareTools
        End If

        ' サテライト区分
        If editDetailInfo.GetRecapitulationSatellite = "1" Then
            ' 両
            rdo_CTaniRight.Checked = True
        Else
            ' 泊
            rdo_CTaniLeft.Checked = True
        End If

        ' 集計用減算
        inm_CDiscount.Text = toDetailInfo.GetRecapitulationDiscountRate

        ' 多床室理由
        If toDetailInfo.GetRecapitulationMultiFloorRoom <> String.Empty _
            Then
            ' Runs only for a non-empty reason; an empty one leaves the combo's current selection
            ' untouched. An unknown code selects index 0, because
            ' GetRecapitulationMultiFloorRoomIndex falls back to 0 rather than -1.
            icmb_TasyoSitsuReason.SelectedIndex = GetRecapitulationMultiFloorRoomIndex(icmb_TasyoSitsuReason, toDetailInfo.GetRecapitulationMultiFloorRoom)
        End If



        'パターンＢの場合
        Dim masControl As New Controller.Invoice.DataController
        ' Style number "27" takes its own path: the care service is cast to EnterpriseService
        ' (InvalidCastException if it is another type), the user share is shown either as a rate
        ' or as an amount, and the remarks label is always cleared. Every other style shows the
        ' benefit rate and looks up the remarks name.
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim service As Business.Master.TO.EnterpriseService
            service = DirectCast(toDetailInfo.GetCareService, Business.Master.TO.EnterpriseService)
            ' GetSogoRateGakuType "1" shows the benefit rate with a percent sign, so 10 becomes
            ' "10％". "2" shows the weighted amount instead. Any other value updates neither label,
            ' which keep whatever they showed before.
            If service.GetSogoRateGakuType.Equals("1") Then
                lbl_CareRate.Text = toDetailInfo.GetBenefitRate & "％"

            ElseIf service.GetSogoRateGakuType.Equals("2") Then
                ' Format with "#,##0" groups thousands and drops decimals, so 12345 is shown as
                ' "12,345" and 0 as "0".
                lbl_HihokensyaAllotment.Text = Format(service.GetUserWeightedAmount, "#,##0")
            End If

            ' サービス対象日区分
            Select Case toDetailInfo.GetCareService.GetControlConfiguration.GetServiceDayType
                ' The codes differ between the two selects. For the service day type, "1" means
                ' not covered and "2" covered. For the supply limit type below, "0" is not covered
                ' and "1" covered. Any other value blanks the label.
                Case "1"                        ' 対象外
                    lbl_Svsjitday.Text = "対象外"
                Case "2"                        ' 対象
                    lbl_Svsjitday.Text = "対象"
                Case Else           ' 設定なし
                    lbl_Svsjitday.Text = ""
            End Select

            ' 支給限度額管理区分
            Select Case toDetailInfo.GetCareService.GetControlConfiguration.GetSupplyLimitType
                Case "0"                        ' 対象外
                    lbl_skulmt.Text = "対象外"
                Case "1"                        ' 対象
                    lbl_skulmt.Text = "対象"
                Case Else           ' 設定なし
                    lbl_skulmt.Text = ""
            End Select
            'サービス内容
            '集計用摘要
            lbl_sumksijkn.Text = String.Empty


        Else
            ' 利用者負担率
            lbl_CareRate.Text = toDetailInfo.GetBenefitRate & "％"

            ' サービス対象日区分
            Select Case toDetailInfo.GetCareService.GetControlConfiguration.GetServiceDayType
                ' Same mappings as in the style "27" branch; if the codes change, both copies must
                ' be changed together.
                Case "1"                        ' 対象外
                    lbl_Svsjitday.Text = "対象外"
                Case "2"                        ' 対象
                    lbl_Svsjitday.Text = "対象"
                Case Else           ' 設定なし
                    lbl_Svsjitday.Text = ""
            End Select

            ' 支給限度額管理区分
            Select Case toDetailInfo.GetCareService.GetControlConfiguration.GetSupplyLimitType
                Case "0"                        ' 対象外
                    lbl_skulmt.Text = "対象外"
                Case "1"                        ' 対象
                    lbl_skulmt.Text = "対象"
                Case Else           ' 設定なし
                    lbl_skulmt.Text = ""
            End Select

            '精神科退院時共同指導加算の場合は以下の処理を行わない
            If DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("81") = False Then

                ' 集計用摘要
                '摘要区分と中摘要区分をもとに該当レコードを取得する。
                Dim sumteki As System.Collections.IList = masControl.GetRemarksConditions(DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode)

                'サービス内容採用フラグが1かつ摘要区分が設定されていない場合は摘要なし
                If String.IsNullOrEmpty(DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetRemarksCondition) Then
                    'サービス内容採用フラグが1かつ摘要区分が設定されていない場合は摘要なし
                    lbl_sumksijkn.Text = String.Empty
                Else
                    '取得した一覧よりレセプト上に表示したい摘要を取得する
                    lbl_sumksijkn.Text = String.Empty
                    ' sumteki comes from GetRemarksConditions for the service kind. Each entry is
                    ' read as a CodeName, and the first one whose code equals the service's
                    ' remarks condition supplies the label text.
                    For Each aryService As Business.ControlMaster.TO.CodeName In sumteki

                        '摘要区分が一致する場合にセットした値を取得
                        If DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetRemarksCondition.Equals(aryService.GetCode) Then
                            lbl_sumksijkn.Text = aryService.GetName
                            Exit For
                        End If

                    Next

                    '一致する摘要がなかった場合は「その他」とする
                    If String.IsNullOrEmpty(lbl_sumksijkn.Text) Then
                        ' Reached when no entry matched or when the matching entry's name was
                        ' itself empty. For example, remarks condition "05" with a list holding
                        ' only "03" and "06" yields "その他". For kind code "81" none of this lookup
                        ' runs, and the label keeps its previous text.
                        lbl_sumksijkn.Text = "その他"
                    End If

                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' インデックスの取得
    ''' </summary>
    ''' <param name="combo">対象コンボ</param>
    ''' <param name="sSHokensyaCD">本部保険者コード</param>
    ''' <returns>インデックス</returns>
    ''' <remarks></remarks>
    ''' <histroy>
    '''  2013/07/26 インデックスが取得できなかった場合に-1を返す処理を追加
    '''  2020/05/08 #4796 下限額情報更新対応 function GetShisetsuInsuranceIndex()を以下の通り修正
    ''' </histroy>
    Private Function GetShisetsuInsuranceIndex(ByVal combo As CustomControl.CustomComboBox, _
                                               ByVal sSHokensyaCD As String) As Integer

        ' The result depends on the item count. With exactly one item the function returns 0
        ' whether or not SubItems(1) matches, because the fall-through at the end also returns 0
        ' for one item. With more items it returns the first index whose non-empty sub-item equals
        ' sSHokensyaCD, otherwise 0. Only an empty combo whose SubItems hold no match yields -1.
        Dim index As Integer

        'コンボボックスに自健康保険組合のみの場合には処理をしない
        If combo.Items.Count = 1 Then

            'subItems(1)が空ならば、以降は何もできない。空で返す（下限額情報で設定した自保険者であってもインデックスは取得できない）
            If IsNothing((combo.SubItems(1))) OrElse combo.SubItems(1).Equals("") Then

            Else
                If CType(combo.SubItems(1), String) = sSHokensyaCD Then
                    Return 0

                End If

            End If

        Else
            ' The loop walks SubItems, not Items, so the returned index assumes both lists line up
            ' position by position. Null and empty sub-items are skipped rather than compared.
            For index = 0 To combo.SubItems.Count - 1 Step 1
                If IsNothing((combo.SubItems(index))) = False Then
                    If combo.SubItems(index).Equals("") = False Then
                        If CType(combo.SubItems(index), String) = sSHokensyaCD Then
                            Return index

                        End If

                    End If

                End If
            Next

        End If

        If combo.Items.Count = 0 Then
            Return -1
        Else
            Return 0
        End If

    End Function

    ''' <summary>インデックスの取得</summary>
    ''' <param name="combo">対象コンボ</param>
    ''' <param name="recapitulationMultiFloorRoom">集計用　多床室理由</param>
    ''' <returns>インデックス</returns>
    Private Function GetRecapitulationMultiFloorRoomIndex(ByVal combo As CustomControl.CustomComboBox, _
                                               ByVal recapitulationMultiFloorRoom As String) As Integer

        ' Returns the first position whose sub-item, converted to String, equals the given reason.
        ' When none matches it returns 0, so the first entry is selected rather than the selection
        ' being cleared.
        For index = 0 To combo.SubItems.Count - 1 Step 1

            If CType(combo.SubItems(index), String) = recapitulationMultiFloorRoom Then
                Return index
            End If
        Next

        Return 0

    End Function

    ''' <summary>更新フラグを設定します</summary>
    ''' <param name="rowNo">行番号</param>
    Private Sub SetEditFlg(ByVal rowNo As Integer)
        ' isEdit is the flag IsEditOk checks, and editeRowNo records which list row was changed.
        ' Neither is reset by this method.
        isEdit = True
        editeRowNo = rowNo
    End Sub

    ''' <summary>
    ''' 選択した明細が変更されているかチェックを行う
    ''' 変更されている場合には処理を中断するかどうかのメッセージを返す
    ''' </summary>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function IsEditOk() As Boolean
        ' Returns False only when confirmation message QKC002 is shown and answered with anything
        ' but Yes. The dialog appears when SetEditFlg has marked a row as edited, or when the
        ' service code box is disabled. Otherwise the function returns True without asking.
        If isEdit Then
            '編集状態の場合
            If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                Return True
            Else
                Return False
            End If
        Else
            'サービスコードが空の場合(新規状態)
            If imsk_ServiceCode.Enabled = False Then
                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' 福祉用具かどうかを判定する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>判定結果(True:福祉用具である、False:福祉用具でない)</returns>
    ''' <remarks></remarks>
    Private Function IsWelfareTool(ByVal serviceKindCode As String, _
                                   ByVal serviceItemCode As String, _
                                   ByVal yyyymm As String) As Boolean

        ' A new DataController is created on each call, so every check repeats the master lookup;
        ' SetTOToForm can call this twice for one detail.
        Dim masControl As New Controller.Invoice.DataController
        Dim careService As Business.Master.TO.CareService
        Dim args(0) As String

        ' For style "27" the enterprise service is first looked up with the office insurer code
        ' from GetSSHokensyaCD. If that finds nothing, a second lookup uses the fixed code
        ' "000000" with the invoice's service month rather than the yyyymm argument. Other styles
        ' call GetCareService with yyyymm directly.
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            '該当サービスを取得(サービス年月時点有効) ※事業所の保険者コードを使用する
            Dim ssHokensyaCD As String = String.Empty
            ssHokensyaCD = GetSSHokensyaCD()
            careService = DirectCast(masControl.GetEnterpriseService(serviceKindCode, _
                                                          serviceItemCode, _
                                                          yyyymm, _
                                                          ssHokensyaCD), Business.Master.TO.EnterpriseService)
            ' The IsNothing check only triggers the fallback lookup; if the fallback also finds
            ' nothing, the check below reports it.
            If IsNothing(careService) Then
                '該当サービスを取得(サービス年月時点有効) ※サンプル保険者に該当するサービスがなかった場合
                careService = DirectCast(masControl.GetEnterpriseService(serviceKindCode, _
                                                              serviceItemCode, _
                                                              styleInvoice.GetBasicInfo.GetServiceYmm, _
                                                              "000000"), Business.Master.TO.EnterpriseService)
            End If

        Else
            '該当サービスを取得(サービス年月時点有効)
            careService = masControl.GetCareService(serviceKindCode, _
                                               serviceItemCode, _
                                               yyyymm)
        End If


        'nullの場合はエラー
        If careService Is Nothing Then
            '存在しないサービスです:{0}
            args(0) = serviceKindCode + "-" + serviceItemCode
            ' A missing service is an error, not a False result. Message WKW071 receives the kind
            ' and item codes joined by "-", such as "17-1234", and SetTOToForm does not catch the
            ' exception.
            Throw New InvalidDataException("WKW071", args)
        End If

        '福祉用具かどうかを判定する。
        If DirectCast(careService, Business.Master.TO.Service).GetRemarksCondition = "03" OrElse DirectCast(careService, Business.Master.TO.Service).GetRemarksCondition = "06" Then
            ' A remarks condition of "03" or "06" counts as a welfare tool regardless of the
            ' service kind.
            Return True

        ElseIf careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei = "2" Then

            ' Failing that, with KaigoGyomuKeikakuMisakutei "2" only kinds "17" and "67" qualify.
            ' For example, kind "17" with remarks "01" and flag "2" returns True, while kind "15"
            ' with the same values returns False.
            If DirectCast(careService, Business.Master.TO.Service).GetServiceKindCode.Equals("17") OrElse _
               DirectCast(careService, Business.Master.TO.Service).GetServiceKindCode.Equals("67") Then
                Return True
            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' サービス種類、サービス項目とメニュー選択から取得した特例情報を元に
    ''' 見積入力設定マスタから検索（メニューから選択時に限る）
    ''' </summary>
    ''' <param name="officeNo">事業所コード</param>
    ''' <remarks>なし</remarks>
    ''' <history>
    ''' 2013/12/04 新規作成
    ''' </history>
    Private Function LoadServiceMasterOptionSearchCondition(ByVal officeNo As String) _
         As Business.Master.TO.ServiceMasterOptionSearchCondition

        ' Creates a new SearchConditionConfigurator on each call and returns its result for the
        ' office code unchanged; nothing is cached here.
        Dim configurator As New SearchConditionConfigurator
        Return configurator.LoadSearchCondition(officeNo)

    End Function

    ''' <summary>計算後に設定する項目の設定</summary>
    ''' <param name="styleInvoice">請求書TO</param>
    ''' <param name="maxPage">最大ページ</param>
    ''' <history>
    ''' 　2013/03/xx 新規作成
    ''' 　2018/10/12 開発#16548 介護用一覧情報検索による保険者コンボボックスの自動セット
    ''' </history>
    Public Sub SetData(ByRef styleInvoice As Business.Invoice.IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData

        '一覧情報変更は明細画面に戻ってくる
        If flgNext = True Then

            '参照で開かれた場合以外はサービス以外の項目をクリア
            If currentMode <> UI.PageMode.Reference Then
                '併設->サービス以外がコピーされてその遷移でくるのでサービス以外のクリア処理
                '     加算サービスが登録されてしまう
                '精神科デイケア　集団療法Ⅰ･Ⅱ
                '精神科退院時共同指導加算は単発のため対象外
                '     ,通院精神療法
                '     ,通院精神療法（初診時加算）
                '     ,通院時精神療法（療養環境特別加算）
                '     ,通院時精神療法（介護療養歯科口腔衛生管理加算）
                RemoveSyoguksnService()
                ' These removals run only on the return path and only outside reference mode, so a
                ' reference view never changes the invoice's detail list. They run in this fixed
                ' order, after RemoveSyoguksnService, and before focus is set.
                RemoveTktSyoguksnService()
                RemoveBaseupksnService()
            End If
            ' 自動フォーカスを設定するアイテムコードへフォーカスを設定
            imsk_ServiceCode.Focus()

            ' The return path exits here, so the styleInvoice field, navigation mode, page count
            ' and header colours all keep the values from the last full call. The styleInvoice
            ' argument is ignored on this path.
            Exit Sub
        End If

        '2020/11/17 #4897 モード指定された時のみスプレッドの初期設定
        SprList_ScrollBar_Load(spr_MeisaiList)


        ' 請求書TO
        Me.styleInvoice = styleInvoice

        ' 画面項目に値を設定する
        SetControl()

        ' ナビゲーションのモードとページ数を設定
        ctrl_ScreenSwitchControl.CurrentMode = currentMode
        ' maxPage is passed straight to the navigation control, together with the current mode set
        ' just above.
        ctrl_ScreenSwitchControl.MaxPage = maxPage

        ' WH / PHの入力制限を解除する
        SetInputScope(imsk_UserCondition.Handle, &H2D)      ' Number_Hiragana

        ' 自動フォーカスを設定するアイテムコードへフォーカスを設定
        imsk_ServiceCode.Focus()

        '地方版　項目見出しの背景色を変更 2022/06/16
        If currentMode <> UI.PageMode.Reference Then
            ' Headers are restyled only outside reference mode. lbl_Header1 becomes lime with bold
            ' 9.75pt text, and the other headers a light cyan RGB(192,255,255) with regular 9.75pt
            ' text. In reference mode the labels keep whatever colours they already had. Each
            ' assignment creates a new Font object.
            lbl_Header1.BackColor = System.Drawing.Color.Lime
            lbl_Header1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            lbl_IHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_IHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_IHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_IHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_IHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_IHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_CHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_CHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_CHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_CHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_TasyoSitsuReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_TasyoSitsuReason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_FukushiCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_FukushiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_IHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_IHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            ' The DPC code label follows the enabled state of its input: lime and bold when
            ' imsk_DpcCode is enabled, otherwise the same light cyan as the other headers.
            If (imsk_DpcCode.Enabled = True) Then
                lbl_DpcCode.BackColor = System.Drawing.Color.Lime
                lbl_DpcCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                lbl_DpcCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                lbl_DpcCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 処理概要　精神科デイケア同一月内で初期加算等で相互依存している
    '''           サービス(17003-17006) コード変更時に加算データを自動挿入
    ''' </summary>
    Private Sub AddSyoguksnService()
        ' aryServiceKind ends up holding each distinct service kind code of the current detail
        ' list exactly once, in first-seen order. At most one extra detail is added per kind.
        Dim aryServiceKind As New ArrayList

        ' 画面用リストから種類コードでグルーピングしてArrayListに突っ込む
        For Each toDetailInfo As Business.Invoice.TO.DetailInfo In styleInvoice.GetDetailInfoList
            Dim aryServiceKindCode As String = DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode
            If aryServiceKind.Contains(aryServiceKindCode) = False Then
                Dim aryDetaiInfoList As New ArrayList
                aryServiceKind.Add(aryServiceKindCode)
            End If
        Next
        ' 種類コードで検索可能な単位数と自動付与すべきコードは
        For Each aryServiceKindCode As String In aryServiceKind
            Dim serviceCode As String = String.Empty
            Dim rate As Integer = 0
            ' These defaults, rate 0 and service code "000000", stay in place when newSyoguksnList
            ' has no entry of this kind.
            serviceCode = "000000"
            '請求明細リスト
            For Each DetailInfo As Business.Invoice.TO.DetailInfo In newSyoguksnList
                ' The first pass takes the benefit rate of the first entry of this kind, whatever
                ' its user address.
                If DetailInfo.GetServiceKindCode = aryServiceKindCode Then
                    rate = DetailInfo.GetBenefitRate
                    Exit For
                End If
            Next
            '請求明細リスト
            For Each DetailInfo As Business.Invoice.TO.DetailInfo In newSyoguksnList
                ' The second pass prefers an entry whose user address is not "000000" and takes
                ' both its address, as the lookup code, and its rate. For example, kind "17"
                ' entries (address "000000", rate 30) then (address "123456", rate 10) give
                ' serviceCode "123456" and rate 10. With only the first entry, serviceCode stays
                ' "000000" and rate is 30.
                If DetailInfo.GetServiceKindCode = aryServiceKindCode AndAlso DetailInfo.GetUserAddress <> "000000" Then
                    serviceCode = DetailInfo.GetUserAddress
                    rate = DetailInfo.GetBenefitRate
                    Exit For
                End If
            Next
            ' サービスマスタ(該当サービスコード、出力サービス年月に有効なもの)
            Dim aryService As System.Collections.IList = _
                GetSyoguksnService(aryServiceKindCode, serviceCode, styleInvoice.GetBasicInfo.GetInsuranceNo)

            ' Only the first service in the lookup result is used; an empty result adds nothing
            ' for this kind.
            If aryService.Count >= 1 Then
                If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                    ' 該当するサービスが見つかった場合は明細情報TOに設定して請求書TOに追加
                    Dim detInfo As New Business.Invoice.TO.DetailInfo
                    ' For style "27" the same master object is stored as the enterprise service
                    ' and, below, as the care service. The second block therefore overwrites kind,
                    ' item, unitage, count and service unitage with the CareService values, while
                    ' the service name set here is kept.
                    detInfo.SetEnterpriseService(DirectCast(aryService.Item(0), Business.Master.TO.EnterpriseService))
                    detInfo.SetServiceKindCode(DirectCast(detInfo.GetEnterpriseService, Business.Master.TO.Service).GetServiceKindCode)
                    detInfo.SetServiceItemCode(DirectCast(detInfo.GetEnterpriseService, Business.Master.TO.Service).GetServiceItemCode)
                    detInfo.SetServiceName(DirectCast(detInfo.GetEnterpriseService, Business.Master.TO.Service).GetServiceName)
                    detInfo.SetUnitage(DirectCast(detInfo.GetEnterpriseService, Business.Master.TO.Service).GetUnitage)
                    detInfo.SetServiceCount(1)
                    detInfo.SetServiceUnitage(DirectCast(detInfo.GetEnterpriseService, Business.Master.TO.Service).GetUnitage)
                    detInfo.SetUserAddress(serviceCode)
                    detInfo.SetBenefitRate(rate)
                    '社会福祉介護用のコードも設定する
                    detInfo.SetCareService(DirectCast(aryService.Item(0), Business.Master.TO.CareService))
                    detInfo.SetServiceKindCode(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode)
                    detInfo.SetServiceItemCode(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceItemCode)
                    'サービス内容名はセットしない
                    detInfo.SetUnitage(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetUnitage)
                    detInfo.SetServiceCount(1)
                    detInfo.SetServiceUnitage(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetUnitage)
                    ' The new row is appended with count 1 and a service unitage equal to the
                    ' master unitage, carrying the chosen user address and rate.
                    styleInvoice.AddDetailInfo(detInfo, True)
                Else
                    ' Styles "03" and "14" also copy the benefit rate onto the new row. Every
                    ' other style that is not "27" leaves the rate at the DetailInfo default and
                    ' sets only the user address.
                    If styleInvoice.GetBasicInfo.GetStyleNo() = "03" OrElse _
                                    styleInvoice.GetBasicInfo.GetStyleNo() = "14" Then
                        ' 該当するサービスが見つかった場合は明細情報TOに設定して請求書TOに追加
                        Dim detInfo As New Business.Invoice.TO.DetailInfo
                        detInfo.SetCareService(DirectCast(aryService.Item(0), Business.Master.TO.CareService))
                        detInfo.SetServiceKindCode(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode)
                        detInfo.SetServiceItemCode(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceItemCode)
                        detInfo.SetServiceName(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceName)
                        detInfo.SetUnitage(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetUnitage)
                        detInfo.SetServiceCount(1)
                        detInfo.SetServiceUnitage(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetUnitage)
                        detInfo.SetUserAddress(serviceCode)
                        detInfo.SetBenefitRate(rate)
                        styleInvoice.AddDetailInfo(detInfo, True)
                    Else
                        Dim detInfo As New Business.Invoice.TO.DetailInfo
                        detInfo.SetCareService(DirectCast(aryService.Item(0), Business.Master.TO.CareService))
                        detInfo.SetServiceKindCode(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode)
                        detInfo.SetServiceItemCode(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceItemCode)
                        detInfo.SetServiceName(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetServiceName)
                        detInfo.SetUnitage(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetUnitage)
                        detInfo.SetServiceCount(1)
                        detInfo.SetServiceUnitage(DirectCast(detInfo.GetCareService, Business.Master.TO.Service).GetUnitage)
                        detInfo.SetUserAddress(serviceCode)
                        styleInvoice.AddDetailInfo(detInfo, True)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 処理概要　精神科ショート･デイケア等　初期加算(17111)対象サービス
    ''' （17108-17110)コード変更時に初期加算用データを挿入
    ''' </summary>
    Private Sub AddTokuteiSyoguksnService()
        ' Uses the same kind collection and rate/code selection as AddSyoguksnService. The lookup
        ' here is GetTokuteiSyoguksnService, and the row is built by SetTokuteiSyoguksn without
        ' any branching on style number.
        Dim aryServiceKind As New ArrayList

        ' 画面用リストから種類コードでグルーピングしてArrayListに突っ込む

        For Each toDetailInfo As Business.Invoice.TO.DetailInfo In styleInvoice.GetDetailInfoList
            Dim aryServiceKindCode As String = DirectCast(toDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode
            If aryServiceKind.Contains(aryServiceKindCode) = False Then
                Dim aryDetaiInfoList As New ArrayList
                aryServiceKind.Add(aryServiceKindCode)
            End If
        Next
        ' 種類コードで検索可能な単位数と自動付与すべきコードは
        For Each aryServiceKindCode As String In aryServiceKind
            Dim serviceCode As String = String.Empty
            Dim rate As Integer = 0
            serviceCode = "000000"
            '請求明細リスト
            For Each DetailInfo As Business.Invoice.TO.DetailInfo In newSyoguksnList
                If DetailInfo.GetServiceKindCode = aryServiceKindCode Then
                    rate = DetailInfo.GetBenefitRate
                    Exit For
                End If
            Next
            '請求明細リスト
            For Each DetailInfo As Business.Invoice.TO.DetailInfo In newSyoguksnList
                If DetailInfo.GetServiceKindCode = aryServiceKindCode AndAlso DetailInfo.GetUserAddress <> "000000" Then
                    serviceCode = DetailInfo.GetUserAddress
                    rate = DetailInfo.GetBenefitRate
                    Exit For
                End If
            Next
            ' サービスマスタ(該当サービスコード、出力サービス年月に有効なもの)
            Dim aryService As System.Collections.IList = _
                GetTokuteiSyoguksnService(aryServiceKindCode, serviceCode, styleInvoice.GetBasicInfo.GetInsuranceNo)

            If aryService.Count >= 1 Then
                ' 該当するサービスが見つかった場合は明細情報TOに設定して請求書TOに追加
                Dim detInfo As New Business.Invoice.TO.DetailInfo
                ' The DetailInfo created on the line above is replaced by the one
                ' SetTokuteiSyoguksn returns; the service list, chosen code and rate are passed
                ' through as they are.
                detInfo = SetTokuteiSyoguksn(aryService, serviceCode, rate)
                styleInvoice.AddDetailInfo(detInfo, True)
            End If
        Next
    End Sub
End Class
End Namespace
