' Displays and edits the per-service-kind totals of an invoice, including the extra "Syoguksn"
' addition units for insurance and up to three public-expense slots. SetData loads the total and
' detail lists from styleInvoice, sizes the per-kind state tables and fills the screen through
' SetPublicExpense, SetDataToControl3, SetDataToControl1 and SetDataToControl2. Changing the
' service kind in the combo first validates the kind being left, then redisplays the new one; an
' InvalidDataException puts the old selection back. Entered addition units are checked against a
' master unitage, written into the matching DetailInfo, and UpdateTotalInfoForSyoguksn adds them
' to or subtracts them from the TotalInfo entries. The methods share totalInfoList,
' detailInfoList, styleInvoice, currentMode, flgScreenInitialize and lastSelectedIndex.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.Constants
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice
Imports Solratra.zalvaria.SOLRATRA.Common

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation
#Region "Propety"

#End Region

#Region "Controls"

    '社福の場合の介護給付費地域公費入力欄----start

    'ラベル
    '社福の場合の介護給付費地域公費入力欄----end

#End Region

#Region "Message "

#End Region

#Region "Function "

    ''' <summary>
    ''' Validates the addition-unit inputs for the selected service kind and stops at the first
    ''' failure by throwing InvalidDataException, which carries a message code and the offending
    ''' control. The insurance input may not exceed the unitage of masterInfoList(0) (N152). Each
    ''' public-expense input may not exceed the insurance input (N052). Only when every check passes
    ''' are the values written to the detail entry and the public-expense combination checked. If
    ''' masterInfoList(0) is Nothing, no check runs and nothing is written.
    ''' </summary>
    Private Sub ValidateData12(ByVal i As Integer)

        Dim detailInfo As DetailInfo
        Dim kasanIS As Long
        Dim params(1) As String
        Dim flgValid As Boolean = True
        Dim serviceCode As String

        'サービス種類コード
        serviceCode = icmb_Code.SelectedItem.SubItems(1).Value

        Dim totalInfo As New TotalInfo
        For index As Integer = 0 To totalInfoList.Count - 1
            If (serviceCode = CType(totalInfoList(index), TotalInfo).GetServiceKindCode) Then
                totalInfo = totalInfoList(index)
                Exit For
            End If
        Next
        detailInfo = masterInfoList(0)
        '初期化
        Me.inm_Hoken_KasanTani.BackColor = Color.White
        Me.inm_Kouhi1_KasanTani.BackColor = Color.White
        Me.inm_Kouhi2_KasanTani.BackColor = Color.White
        Me.inm_Kouhi3_KasanTani.BackColor = Color.White

        ' kasanMS is the upper limit for the insurance input; it stays 0 when there is no master
        ' entry.
        Dim kasanMS As Long = 0
        If Not IsNothing(detailInfo) Then
            kasanMS += detailInfo.GetServiceUnitage
        End If
        kasanIS = 0
        '単位数取得
        If Not IsNothing(inm_Hoken_KasanTani.Value) Then
            kasanIS += Convert.ToInt32(inm_Hoken_KasanTani.Value)
        End If
        If Not IsNothing(detailInfo) Then
            'ｻｰﾋﾞｽの単位より大きい入力が入れられたら、エラー
            If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) AndAlso kasanMS < kasanIS Then
                Me.inm_Hoken_KasanTani.BackColor = Color.Pink
                params(0) = Me.lbl_Hoken_Kasan.Text
                params(1) = kasanMS.ToString("#,##0")
                Throw New InvalidDataException("N152", params, inm_Hoken_KasanTani)
            End If
            '保険より大きい入力が入れられたら、エラー

            If Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani.Text) AndAlso Not String.IsNullOrEmpty(Me.inm_Hoken_KasanTani.Text) Then
                If (Convert.ToInt32(Me.inm_Hoken_KasanTani.Value) < Convert.ToInt32(Me.inm_Kouhi1_KasanTani.Value)) Then
                    Me.inm_Kouhi1_KasanTani.BackColor = Color.Pink
                    Throw New InvalidDataException("N052", inm_Kouhi1_KasanTani)
                End If
            End If
            If Not String.IsNullOrEmpty(Me.inm_Kouhi2_KasanTani.Text) AndAlso Not String.IsNullOrEmpty(Me.inm_Hoken_KasanTani.Text) Then
                If (Convert.ToInt32(Me.inm_Hoken_KasanTani.Value) < Convert.ToInt32(Me.inm_Kouhi2_KasanTani.Value)) Then
                    Me.inm_Kouhi2_KasanTani.BackColor = Color.Pink
                    Throw New InvalidDataException("N052", inm_Kouhi2_KasanTani)
                End If
            End If
            If Not String.IsNullOrEmpty(Me.inm_Kouhi3_KasanTani.Text) AndAlso Not String.IsNullOrEmpty(Me.inm_Hoken_KasanTani.Text) Then
                If (Convert.ToInt32(Me.inm_Hoken_KasanTani.Value) < Convert.ToInt32(Me.inm_Kouhi3_KasanTani.Value)) Then
                    Me.inm_Kouhi3_KasanTani.BackColor = Color.Pink
                    Throw New InvalidDataException("N052", inm_Kouhi3_KasanTani)
                End If
            End If
            ' The write-back comes after all checks, so rejected input never reaches the detail
            ' entry.
            SetInputSyoguDataToTO1(i)
            CheckPublicExpenseCombination()

        End If
    End Sub
    ''' <summary>
    '''コントロールの値をTOに反映する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInputSyoguDataToTO1(ByVal i As Integer)

        Dim detailInfo As DetailInfo
        Dim totalInfo As TotalInfo
        Dim serviceCode As String
        totalInfo = totalInfoList(i)
        'サービス種類コード
        serviceCode = icmb_Code.SelectedItem.SubItems(1).Value
        ' A new DetailInfo is the fallback when no list entry has the selected service code.
        ' Values written to it are not held in detailInfoList.
        detailInfo = New DetailInfo
        ' When several entries share the service code, the first one receives the values, which
        ' is the one the screen reads.
        For index As Integer = 0 To detailInfoList.Count - 1
            If Not IsNothing(CType(detailInfoList(index), DetailInfo)) Then
                If (serviceCode = CType(detailInfoList(index), DetailInfo).GetServiceKindCode) Then
                    detailInfo = detailInfoList(index)
                    Exit For
                End If
            End If
        Next

        If Not IsNothing(detailInfo) Then
            ' A blank field stores 0, so clearing a field clears the stored unitage. The second
            ' argument of SetPublicExpenseServiceUnitage selects public-expense slot 1, 2 or 3.
            If String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                detailInfo.SetServiceUnitage(0)
            Else
                detailInfo.SetServiceUnitage(inm_Hoken_KasanTani.Value)
            End If
            If String.IsNullOrEmpty(inm_Kouhi1_KasanTani.Text) Then
                detailInfo.SetPublicExpenseServiceUnitage(0, 1)
            Else
                detailInfo.SetPublicExpenseServiceUnitage(inm_Kouhi1_KasanTani.Value, 1)
            End If
            If String.IsNullOrEmpty(inm_Kouhi2_KasanTani.Text) Then
                detailInfo.SetPublicExpenseServiceUnitage(0, 2)
            Else
                detailInfo.SetPublicExpenseServiceUnitage(inm_Kouhi2_KasanTani.Value, 2)
            End If
            If String.IsNullOrEmpty(inm_Kouhi3_KasanTani.Text) Then
                detailInfo.SetPublicExpenseServiceUnitage(0, 3)
            Else
                detailInfo.SetPublicExpenseServiceUnitage(inm_Kouhi3_KasanTani.Value, 3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the invoice, as an OptionStyleInvoice, to build the Syoguksn detail entries from the
    ''' totals. Any exception is swallowed, including a failed cast. It then reloads detailInfoList
    ''' and passes the entry for the selected service kind, or Nothing, to
    ''' TurningExpenseCombination.
    ''' </summary>
    Private Sub TradingVolumeForSyoguksn()
        Try
            ' DetailInfoの作成
            CType(styleInvoice, OptionStyleInvoice).CalcSyoguksn(totalInfoList)
        Catch ex As Exception
            ' Nothingの場合は無処理
        End Try
        ' The list is reread from styleInvoice whether or not the calculation above succeeded.
        detailInfoList = styleInvoice.GetDetailInfoListForSyoguksn()

        Dim serviceCode As String

        'サービス種類コード
        serviceCode = icmb_Code.SelectedItem.SubItems(1).Value
        Dim detailInfo As DetailInfo = Nothing
        For index As Integer = 0 To detailInfoList.Count - 1
            If Not IsNothing(CType(detailInfoList(index), DetailInfo)) Then
                If (serviceCode = CType(detailInfoList(index), DetailInfo).GetServiceKindCode()) Then
                    detailInfo = detailInfoList(index)
                    Exit For
                End If
            End If
        Next

        TurningExpenseCombination(detailInfo)
    End Sub


    ''' <summary>
    ''' 画面をリフレッシュする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ScreenRefresh()

        ' Reference mode is kept; any other mode goes back to Open before the redisplay.
        If currentMode <> PageMode.Reference Then
            currentMode = PageMode.Open
        End If

        ' detailInfoList is indexed here by combo position, so this relies on the two lists
        ' sharing the same order.
        If Not IsNothing(CType(detailInfoList(icmb_Code.SelectedIndex), DetailInfo)) Then
            SetData(styleInvoice, maxPage)
        End If
    End Sub

    ''' <summary>
    ''' Pairs detailInfoList(i) with totalInfoList(i) by position and skips Nothing entries. It adds
    ''' (addition True) or subtracts (False) the detail's insurance unitage in both the
    ''' outside-limit units and the total unitage, and each public-expense unitage in slots 1 to 3.
    ''' Example: total 10000, outside-limit 500 and detail 1200 become 11200 and 1700; a later call
    ''' with False restores 10000 and 500 if the detail has not changed in between.
    ''' </summary>
    Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)
        Dim detailInfo As DetailInfo
        Dim totalInfo As TotalInfo
        For i As Integer = 0 To detailInfoList.Count - 1
            detailInfo = detailInfoList(i)
            If Not IsNothing(detailInfo) Then
                totalInfo = totalInfoList(i)
                If addition Then
                    totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff + detailInfo.GetServiceUnitage())
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage + detailInfo.GetServiceUnitage())

                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(1) + detailInfo.GetPublicExpenseServiceUnitage(1), 1)
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(2) + detailInfo.GetPublicExpenseServiceUnitage(2), 2)
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(3) + detailInfo.GetPublicExpenseServiceUnitage(3), 3)

                Else
                    totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff - detailInfo.GetServiceUnitage())
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage - detailInfo.GetServiceUnitage())
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(1) - detailInfo.GetPublicExpenseServiceUnitage(1), 1)
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(2) - detailInfo.GetPublicExpenseServiceUnitage(2), 2)
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(3) - detailInfo.GetPublicExpenseServiceUnitage(3), 3)

                End If
            End If

        Next

    End Sub

#End Region

#Region "埋込みタブコンロトール処理"

    ''' <summary>
    ''' SelectedIndexChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged
        ' With nothing selected there is no kind to validate or show.
        If IsNothing(icmb_Code.SelectedItem) Then
            Exit Sub
        End If
        SetGuide(icmb_Code.SelectedItem.SubItems(1).Value)

        Dim serviceCode As String

        ' The code of the kind being left is read first, so insuranceTotalMoney matches that kind
        ' while it is validated.
        serviceCode = icmb_Code.Items(lastSelectedIndex).SubItems(1).Value.ToString


        '単位数管理
        For i1 As Integer = 0 To totalInfoList.Count - 1

            If (serviceCode = CType(totalInfoList(i1), TotalInfo).GetServiceKindCode) Then
                insuranceTotalMoney = CType(totalInfoList(i1), TotalInfo).GetInsuranceTotalMoney
                Exit For
            End If
        Next

        Try
            ' Only a kind whose process value is above 0 is validated. A thrown
            ' InvalidDataException skips the rest of the switch.
            If tableProcessTotal(lastSelectedIndex).process > 0 Then
                ValidateDataAll(lastSelectedIndex)
            End If

            ' Once validation passes, insuranceTotalMoney is reloaded for the newly selected kind.
            serviceCode = icmb_Code.Items(icmb_Code.SelectedIndex).SubItems(1).Value.ToString
            For i1 As Integer = 0 To totalInfoList.Count - 1

                If (serviceCode = CType(totalInfoList(i1), TotalInfo).GetServiceKindCode) Then
                    insuranceTotalMoney = CType(totalInfoList(i1), TotalInfo).GetInsuranceTotalMoney
                    Exit For
                End If
            Next

            ' Clears first, then fills labels, the addition fields (SetDataToControl3, which also
            ' runs the Syoguksn calculation on a first visit outside Reference mode) and the
            ' totals. SetDataToControl2 runs only for a kind marked flgTerminate.
            ClearDisplayData()
            SetPublicExpense()
            SetDataToControl3(icmb_Code.SelectedIndex)
            SetSyoguksnMaster(icmb_Code.SelectedIndex)
            Me.SetDataToControl1(icmb_Code.SelectedIndex, Nothing)
            If (tableProcessTotal(icmb_Code.SelectedIndex).flgTerminate = True) Then
                SetDataToControl2(icmb_Code.SelectedIndex)
            End If

            SetControlsEnableValue(tableProcessTotal(icmb_Code.SelectedIndex).process, icmb_Code.SelectedIndex)

            ' lastSelectedIndex is updated only after a successful switch, so the catch below can
            ' return to it.
            lastSelectedIndex = icmb_Code.SelectedIndex

            SetSyahukuArea(icmb_Code.SelectedIndex)

            SetFocasInputArea()
            CheckSyoguksnService()
            ' Marks this kind as visited, so SetDataToControl3 does not recalculate it on later
            ' visits.
            flgScreenInitialize(icmb_Code.SelectedIndex) = False
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
            ' The handler is detached while the old index is restored; otherwise setting
            ' SelectedIndex would run this handler again and revalidate.
            RemoveHandler icmb_Code.SelectedIndexChanged, AddressOf icmb_Code_SelectedIndexChanged
            icmb_Code.SelectedIndex = lastSelectedIndex
            AddHandler icmb_Code.SelectedIndexChanged, AddressOf icmb_Code_SelectedIndexChanged
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the labels for public-expense slots 1 to 3. A slot that is Nothing or has an empty law
    ''' number leaves its labels as they were, and each caller clears the display beforehand.
    ''' Example: law number X gives "法:X" in both the law-number label and the slot label, and the
    ''' addition label copies the slot label.
    ''' </summary>
    Private Sub SetPublicExpense()

        '公費複数選択する場合
        Dim basicPublicExpense As BasicPublicExpense '写し

        If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) Then
            basicPublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(1)
            If basicPublicExpense.GetLawNo <> String.Empty Then
                Me.lbl_LawNo1.Text = "法:" + basicPublicExpense.GetLawNo
                Me.lbl_BenefitRate1.Text = basicPublicExpense.GetBenefitRate.ToString
                ' "#,0" groups thousands with no decimals: 12345 shows as "12,345".
                Me.lbl_OwnBurdenAmount1.Text = Format(basicPublicExpense.GetOwnBurdenAmount, "#,0")
                Me.lbl_Kouhi1.Text = "法:" + basicPublicExpense.GetLawNo
                Me.lbl_Kouhi1_Kasan.Text = lbl_Kouhi1.Text
            End If
        End If

        If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) Then
            basicPublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(2)
            If basicPublicExpense.GetLawNo <> String.Empty Then
                Me.lbl_LawNo2.Text = "法:" + basicPublicExpense.GetLawNo
                Me.lbl_BenefitRate2.Text = basicPublicExpense.GetBenefitRate.ToString
                Me.lbl_OwnBurdenAmount2.Text = Format(basicPublicExpense.GetOwnBurdenAmount, "#,0")
                Me.lbl_Kouhi2.Text = "法:" + basicPublicExpense.GetLawNo
                Me.lbl_Kouhi2_Kasan.Text = lbl_Kouhi2.Text
            End If
        End If

        If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) Then
            basicPublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(3)

            If basicPublicExpense.GetLawNo <> String.Empty Then
                Me.lbl_LawNo3.Text = "法:" + basicPublicExpense.GetLawNo
                Me.lbl_BenefitRate3.Text = basicPublicExpense.GetBenefitRate.ToString
                Me.lbl_OwnBurdenAmount3.Text = Format(basicPublicExpense.GetOwnBurdenAmount, "#,0")
                Me.lbl_Kouhi3.Text = "法:" + basicPublicExpense.GetLawNo
                Me.lbl_Kouhi3_Kasan.Text = lbl_Kouhi3.Text

            End If

        End If

    End Sub
#End Region


#Region "インターフェース実装"
    ''' <summary>
    ''' Sets up the screen for a new invoice. The flgNext branch handles a second call: it only
    ''' subtracts the detail units from the totals (except in Reference mode), clears
    ''' flgKinkyuMessage and returns, leaving the stored invoice, lists and display untouched.
    ''' </summary>
    Public Sub SetData(ByRef styleInvoice As Business.Invoice.IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        '2回呼ばれる時の制御を行う
        If flgNext Then
            If currentMode <> PageMode.Reference Then
                UpdateTotalInfoForSyoguksn(False)
            End If
            flgKinkyuMessage = False
            Exit Sub
        End If
        Me.styleInvoice = styleInvoice
        Me.maxPage = maxPage

        ' An empty flgScreenInitialize marks the first load, so the selection starts again at
        ' index 0.
        If flgScreenInitialize.Count = 0 Then
            lastSelectedIndex = 0
        End If
        ' Reference mode reads the saved totals. Other modes create totals on the first load and
        ' reuse the stored list on later loads.
        If currentMode = PageMode.Reference Then
            totalInfoList = styleInvoice.GetTotalInfoList
            detailInfoList = styleInvoice.GetDetailInfoListForSyoguksn
        Else

            If flgScreenInitialize.Count = 0 Then
                totalInfoList = styleInvoice.CreateTotalInfo
            Else
                totalInfoList = styleInvoice.GetTotalInfoList
            End If
            detailInfoList = styleInvoice.GetDetailInfoListForSyoguksn
        End If
        Dim i As Integer
        Dim serviceKindCodeList As IList
        ' One True flag is added per total entry; a flag is cleared once its combo index has been
        ' displayed.
        If flgScreenInitialize.Count = 0 Then
            For i = 0 To totalInfoList.Count - 1
                flgScreenInitialize.Add(True)
            Next
        End If

        ' tableProcessTotal is sized by distinct service kind codes, so totals with codes A, A, B
        ' give two entries while flgScreenInitialize holds three.
        serviceKindCodeList = totalInfoList.Cast(Of Object).Select(Function(total) CType(total, TotalInfo).GetServiceKindCode()).Distinct().ToList()

        ReDim tableProcessTotal(serviceKindCodeList.Count - 1)
        For i = 0 To serviceKindCodeList.Count - 1
            ' process is reset to 0 on every full load, so no kind is validated on a combo change
            ' until something raises it. Reference mode marks every kind terminated, so the combo
            ' handler also shows the totals.
            tableProcessTotal(i).process = 0
            If currentMode = PageMode.Reference Then
                tableProcessTotal(i).flgTerminate = True
            Else
                tableProcessTotal(i).flgTerminate = False
            End If
        Next

        ' Uses the same display sequence as the combo handler, with initial control setup, the
        ' starting enable state 0 and screen-switch setup added.
        ClearDisplayData()
        SetInitialControl()
        SetPublicExpense()
        SetDataToControl3(icmb_Code.SelectedIndex)
        SetSyoguksnMaster(icmb_Code.SelectedIndex)
        Me.SetDataToControl1(icmb_Code.SelectedIndex, Nothing)
        If currentMode = PageMode.Reference Then
            SetDataToControl2(icmb_Code.SelectedIndex)
        End If
        SetControlsEnableValue(0, icmb_Code.SelectedIndex)
        ctrl_ScreenSwitchControl.CurrentMode = currentMode
        ctrl_ScreenSwitchControl.MaxPage = maxPage
        SetScreenSwitchControl()
        SetFocasInputArea()

        flgScreenInitialize(icmb_Code.SelectedIndex) = False
    End Sub


    Private Sub ScreenControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' flgKinkyuMessage follows the control's visibility, so showing the control sets it again
        ' after the flgNext branch of SetData cleared it.
        flgKinkyuMessage = Me.Visible
    End Sub



    ''' <summary>
    ''' 事業所に対する設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Function IsOfficeSyoguksn() As Boolean

        Dim basicInfo As BasicInfo

        'サービス事業所情報
        Dim officeService As OfficeService

        ' Returns the Syoguksn setting of the office service for the selected kind and the
        ' invoice's service year-month.
        basicInfo = styleInvoice.GetBasicInfo

        Dim total As TotalInfo = CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo)
        officeService = basicInfo.GetOffice.GetOfficeService(total.GetServiceKindCode, basicInfo.GetServiceYmm)

        Return officeService.IsSyogukaizen

    End Function

    ''' <summary>
    ''' 画面上の情報を更新（サービス実日数、計画単位数、限度額管理対象／対象外単位数、単位数単価、食費）
    ''' </summary>
    ''' <param name="i">サービス種類コンボのインデックス</param>
    ''' <param name="serviceKindTotalData">表示する集計情報（Nothingの場合、コンボのサービス種類の集計情報）</param>
    Private Sub SetDataToControl1(ByVal i As Integer, ByVal serviceKindTotalData As TotalInfo)
        ' When no total is passed in, the total for the combo's kind at index i is used.
        Dim totalInfo As TotalInfo = serviceKindTotalData
        If IsNothing(totalInfo) Then
            totalInfo = GetServiceKindTotalInfo(i)
        End If
        Dim detailInfo As DetailInfo = GetServiceKindDetailInfo(i)

        'サービス実日数・計画単位数（未入力は空欄）
        inm_ServiceDays.Value = If(totalInfo.GetServiceDays() = 0, Nothing, CType(totalInfo.GetServiceDays(), Decimal?))
        inm_IKeikakuTani.Value = If(totalInfo.GetPlanUnits() = 0, Nothing, CType(totalInfo.GetPlanUnits(), Decimal?))

        '限度額管理対象／対象外（明細情報追加分は照会以外で対象外に加える）
        lbl_ILmtIn.Text = Format(totalInfo.GetUnitsLimitAmountManagement(), "#,0")
        ' Outside Reference mode the detail's insurance unitage is added for display only.
        ' Example: outside-limit 500 plus detail 1200 shows "1,700".
        Dim unitsOff As Long = totalInfo.GetUnitsLimitAmountManagementOff()
        If Not IsNothing(detailInfo) AndAlso currentMode <> PageMode.Reference Then
            unitsOff += detailInfo.GetServiceUnitage()
        End If
        lbl_ILmtOut.Text = Format(unitsOff, "#,0")

        '単位数単価（住所地特例の保険者・単価ごとの集計に別の単価があれば、それも選べる）
        Dim prices As New ArrayList
        prices.Add(totalInfo.GetUnitPrice())
        For Each priceTotal As TotalInfo In New JutokuInfoProcessor().GetAllSecondGroupTotalInfoList(totalInfo)
            If Not prices.Contains(priceTotal.GetUnitPrice()) Then
                prices.Add(priceTotal.GetUnitPrice())
            End If
        Next
        icmb_GTanka.Items.Clear()
        For Each price As Integer In prices
            icmb_GTanka.Items.Add(Format(price / 100, "#0.00"))
        Next
        icmb_GTanka.SelectedIndex = 0

        '特定事業所サービス（81）は単価を入力する
        inm_Tanka.Value = totalInfo.GetUnitPrice() / 100
        ' The free unit-price input is shown only for service kind "81".
        inm_Tanka.Visible = totalInfo.GetServiceKindCode().Equals("81")

        '食費・居住費
        inm_foodCostUserWeightedTotal.Value = totalInfo.GetFoodCostUserWeightedTotal()
    End Sub

    ''' <summary>
    ''' 画面上の集計結果（単位数合計、給付率、保険・公費の請求額と負担額）を更新
    ''' </summary>
    ''' <param name="i">サービス種類コンボのインデックス</param>
    Private Sub SetDataToControl2(ByVal i As Integer)
        Dim totalInfo As TotalInfo = GetServiceKindTotalInfo(i)
        Dim detailInfo As DetailInfo = GetServiceKindDetailInfo(i)
        Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo()
        ' 明細情報追加分の単位数は、照会以外で合計に加えて表示する（保存時に集計情報に加わる）
        Dim addDetail As Boolean = Not IsNothing(detailInfo) AndAlso currentMode <> PageMode.Reference

        '単位数合計・給付率（保険）
        lbl_TotalUnitage.Text = Format(totalInfo.GetTotalUnitage() + If(addDetail, detailInfo.GetServiceUnitage(), 0), "#,0")
        lbl_GRituHkn.Text = basicInfo.GetInsureBenefitRate().ToString()
        '保険請求額・利用者負担額
        inm_InsuranceAmountClaimed.Value = totalInfo.GetInsuranceAmountClaimed()
        inm_InsuranceUserWeightedAmount.Value = totalInfo.GetInsuranceUserWeightedAmount()

        '公費１～３（単位数のある公費のみ）
        Dim unitLabels() As Label = {lbl_GTniKh1, lbl_GTniKh2, lbl_GTniKh3}
        Dim rateLabels() As Label = {lbl_GRituKh1, lbl_GRituKh2, lbl_GRituKh3}
        Dim claimed() As GrapeCity.Win.Editors.GcNumber = {inm_PublicExpenseAmountClaimed1, inm_PublicExpenseAmountClaimed2, inm_PublicExpenseAmountClaimed3}
        Dim weighted() As GrapeCity.Win.Editors.GcNumber = {inm_PublicExpenseUserWeightedAmount1, inm_PublicExpenseUserWeightedAmount2, inm_PublicExpenseUserWeightedAmount3}
        For no As Short = 1 To 3
            ' A slot whose public-expense unitage is 0 is skipped, leaving its controls as
            ' cleared. Example: 300 plus detail 50 shows "350". The rate label is filled only when
            ' that slot has a law number.
            If totalInfo.GetPublicExpenseUnitPrice(no) <> 0 Then
                unitLabels(no - 1).Text = Format(totalInfo.GetPublicExpenseUnitPrice(no) + If(addDetail, detailInfo.GetPublicExpenseServiceUnitage(no), 0), "#,0")
                If Not IsNothing(basicInfo.GetBasicPublicExpense(no)) AndAlso basicInfo.GetBasicPublicExpense(no).GetLawNo() <> String.Empty Then
                    rateLabels(no - 1).Text = basicInfo.GetBasicPublicExpense(no).GetBenefitRate().ToString()
                End If
                claimed(no - 1).Value = totalInfo.GetPublicExpenseAmountClaimed(no)
                weighted(no - 1).Value = totalInfo.GetPublicExpenseUserWeightedAmount(no)
            End If
        Next
    End Sub

    ''' <summary>
    ''' コンボのサービス種類の集計情報（最初に一致したもの）を返す
    ''' </summary>
    Private Function GetServiceKindTotalInfo(ByVal i As Integer) As TotalInfo
        ' Returns the first total whose code matches, or a new empty TotalInfo, so callers never
        ' get Nothing.
        Dim serviceCode As String = CStr(icmb_Code.Items(i).SubItems(ENUM_ICMB_Code.ServiceKindCode).Value)
        For index As Integer = 0 To totalInfoList.Count - 1
            If serviceCode = CType(totalInfoList(index), TotalInfo).GetServiceKindCode Then
                Return CType(totalInfoList(index), TotalInfo)
            End If
        Next
        Return New TotalInfo
    End Function

    ''' <summary>
    ''' コンボのサービス種類の明細情報追加分（ない場合Nothing）を返す
    ''' </summary>
    Private Function GetServiceKindDetailInfo(ByVal i As Integer) As DetailInfo
        Dim serviceCode As String = CStr(icmb_Code.Items(i).SubItems(ENUM_ICMB_Code.ServiceKindCode).Value)
        Dim detailInfo As DetailInfo = Nothing
        ' There is no Exit For, so with duplicate codes the last matching entry is returned;
        ' Nothing is returned when none match.
        For index As Integer = 0 To detailInfoList.Count - 1
            If Not IsNothing(detailInfoList(index)) AndAlso serviceCode = CType(detailInfoList(index), DetailInfo).GetServiceKindCode Then
                detailInfo = CType(detailInfoList(index), DetailInfo)
            End If
        Next
        Return detailInfo
    End Function

    ''' <summary>
    ''' 画面レイアウトをデータに応じて設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataToControl3(ByVal i As Integer)

        ' Sets up the addition-unit area for the selected kind: the level label, a Syoguksn
        ' calculation on a first visit, the stored unitages and the revise button.
        Dim basicInfo As BasicInfo

        'サービス事業所情報
        Dim officeService As OfficeService

        Dim serviceCode As String

        'サービス種類コード
        serviceCode = icmb_Code.SelectedItem.SubItems(1).Value

        Dim totalInfo As New TotalInfo
        For index As Integer = 0 To totalInfoList.Count - 1
            If (serviceCode = CType(totalInfoList(index), TotalInfo).GetServiceKindCode) Then
                totalInfo = totalInfoList(index)
                Exit For
            End If
        Next

        ' The fields are blanked and the button disabled before the possible early exit, so an
        ' office without the Syoguksn setting leaves the area blank.
        inm_Hoken_KasanTani.Text = ""
        inm_Kouhi1_KasanTani.Text = ""
        inm_Kouhi2_KasanTani.Text = ""
        inm_Kouhi3_KasanTani.Text = ""
        btn_SyGuReviseButton.Enabled = False

        '事業所サービス毎情報
        basicInfo = styleInvoice.GetBasicInfo

        officeService = basicInfo.GetOffice.GetOfficeService(totalInfo.GetServiceKindCode, basicInfo.GetServiceYmm)

        ' Year-month strings in the same fixed-width format sort by date, so months at or after
        ' the cutoff in the code show the new type and earlier months show the older one.
        If basicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
            lbl_Kasan_Level.Text = officeService.GetNewSyogukaizenType
        Else
            lbl_Kasan_Level.Text = officeService.GetSyogukaizenType
        End If

        If Not IsOfficeSyoguksn() Then
            Exit Sub
        End If

        '合計情報からDetailInfoに反映（１回目呼ばれる）
        If CBool(flgScreenInitialize(i)) And currentMode <> PageMode.Reference Then
            Me.TradingVolumeForSyoguksn()
        End If

        Dim detailInfo As DetailInfo = Nothing
        'サービスコード毎情報作成
        '情報の設定
        For index As Integer = 0 To detailInfoList.Count - 1
            If Not IsNothing(CType(detailInfoList(index), DetailInfo)) Then
                If (serviceCode = CType(detailInfoList(index), DetailInfo).GetServiceKindCode) Then
                    detailInfo = detailInfoList(index)
                    Exit For
                End If
            End If
        Next

        Dim publicExpenseServiceHoken As PublicExpenseService
        Dim publicExpenseServiceKouhi1 As PublicExpenseService
        Dim publicExpenseServiceKouhi2 As PublicExpenseService
        Dim publicExpenseServiceList As IList

        ' Items 0 to 2 of the list are read. The IsDetails flag of item 0 gates public-expense
        ' slot 1, item 1 gates slot 2 and item 2 gates slot 3, and each slot also needs that
        ' public expense and a detail entry.
        publicExpenseServiceList = styleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode)
        publicExpenseServiceHoken = publicExpenseServiceList.Item(0)
        publicExpenseServiceKouhi1 = publicExpenseServiceList.Item(1)
        publicExpenseServiceKouhi2 = publicExpenseServiceList.Item(2)

        If Not IsNothing(detailInfo) Then
            inm_Hoken_KasanTani.Value = detailInfo.GetServiceUnitage()
        End If
        If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) And publicExpenseServiceHoken.IsDetails AndAlso Not IsNothing(detailInfo) Then
            inm_Kouhi1_KasanTani.Value = detailInfo.GetPublicExpenseServiceUnitage(1)
        End If
        If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) And publicExpenseServiceKouhi1.IsDetails AndAlso Not IsNothing(detailInfo) Then
            inm_Kouhi2_KasanTani.Value = detailInfo.GetPublicExpenseServiceUnitage(2)
        End If
        If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) And publicExpenseServiceKouhi2.IsDetails AndAlso Not IsNothing(detailInfo) Then
            inm_Kouhi3_KasanTani.Value = detailInfo.GetPublicExpenseServiceUnitage(3)
        End If

        ' The revise button is usable only when a detail entry exists for this kind.
        If Not IsNothing(detailInfo) Then
            btn_SyGuReviseButton.Enabled = True
        Else
            btn_SyGuReviseButton.Enabled = False
        End If

    End Sub

#End Region


End Class
End Namespace
