' Handles the facility-insurer combo box of the invoice detail control and checks public-expense
' unit combinations. Choosing or clearing a facility insurer rebuilds the service-kind combo from
' the data controller and picks a default kind. It then shows either the external-service combo or
' the kagensan checkbox, and rebuilds the service-master search conditions and the service code
' list. The public-expense check lowers a detail's units when styleInvoice reports an excess. The
' insurer-code getter prefers the facility insurer and otherwise falls back to the basic info's
' insurance number.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "フィールド"

#End Region

#Region "パラメータチェック"

    ''' <summary>
    ''' 公費組み合わせチェック
    ''' </summary>
    ''' <param name="basic">基本情報TO</param>
    ''' <param name="syoguksn">明細TO(ByRefにて公費月額単価を修正する場合あり)</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub CheckPublicExpenseCombination(ByVal basic As BasicInfo, ByRef syoguksn As DetailInfo)
        Try
            ' With no detail there is nothing to check, so the detail is left as it is.
            If IsNothing(syoguksn) Then
                Return
            End If

            ' Passes the total service units and the public-expense units for conditions 1 to 3.
            ' An over-allocation comes back as an exception, not as a return value.
            styleInvoice.CheckPublicExpenseCombination(basic, syoguksn.GetServiceUnitage(),
                                syoguksn.GetPublicExpenseServiceUnitage(1),
                                syoguksn.GetPublicExpenseServiceUnitage(2),
                                syoguksn.GetPublicExpenseServiceUnitage(3), 4)
        Catch ex As Exception

            ' The exception's Data(1) is expected to be a list whose element 0 is the condition
            ' code and whose element 1 is the number of units to take off.
            Dim conditionCode As Short = CShort(CType(ex.Data(1), IList)(0))
            Dim subtractUnits As Long = CLng(CType(ex.Data(1), IList)(1))

            ' For example, if condition 2 holds 1200 units and subtractUnits is 200, condition 2
            ' is set to 1000. The corrected detail is then written back through UpdateDetailInfo.
            syoguksn.SetPublicExpenseServiceUnitage(CInt(syoguksn.GetPublicExpenseServiceUnitage(conditionCode) - subtractUnits), conditionCode)
            styleInvoice.UpdateDetailInfo(syoguksn)

        Finally

        End Try
    End Sub

#End Region

#Region "イベントハンドラ"

    Private Sub cmb_ShisetsuInsurance_KeyDown(sender As Object, e As KeyEventArgs) Handles cmb_ShisetsuInsurance.KeyDown

        ' Delete clears the facility insurer and re-runs the selection handler, so the service
        ' kinds are reloaded for the no-insurer case.
        If e.KeyCode = Keys.Delete Then
            Me.cmb_ShisetsuInsurance.SelectedIndex = -1
            Me.cmb_ShisetsuInsurance.Enabled = True
            cmb_ShisetsuInsurance_SelectedIndexChanged(sender, e)
        End If
    End Sub

    '20150428 特養加算 ここから
    '保険者番号で利用できるサービスを絞り込み 基本情報のupdate処理に絡むため事業所とのコントロールは冗長になるが、同One8内で実施
    Private Sub cmb_ShisetsuInsurance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ShisetsuInsurance.SelectedIndexChanged
        'サービス提供月, 様式#取得
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        ' Service month and style number come from the basic info. The month is a yyyymm string
        ' compared as text, so "201503" sorts before "201504" and takes the plain office-service
        ' path.
        Dim svcYm As String = basic.GetServiceYmm()
        Dim styleNo As String = basic.GetStyleNo()
        '利用可能なサービス項目取得
        Dim srvKinds As System.Collections.IList = Nothing, i As Integer, j As Integer
        Dim ctlr As New Controller.Invoice.DataController()
        '2015.04付け改正 ここから
        If svcYm.CompareTo("201504") >= 0 Then
            '[#]施設で表示制御
            If Me.cmb_ShisetsuInsurance.SelectedItem IsNot Nothing Then
                ' SubItems(1) of each insurer item holds a UserJusyochi. Only a non-empty facility
                ' insurer code leads to the style-specific list.
                If Not String.Empty.Equals(CType(Me.cmb_ShisetsuInsurance.SelectedItem.SubItems(1).Value, UserJusyochi).GetSSHokensyaCD()) Then
                    '[09, 10]短期入所時＆サービスコード 31, 34（#25,26)の追加
                    If styleNo = "03" OrElse styleNo = "14" Then
                        ' Styles 03 and 14 with a facility insurer use the style-two service list,
                        ' which is looked up by style only and not by month.
                        srvKinds = ctlr.GetOfficeStyleTwoServices(styleNo)
                    Else
                        srvKinds = ctlr.GetOfficeServices(svcYm, styleNo)
                    End If
                Else
                    '[09]定期定員制の表示の場合（設定完了の施設で表示制御）
                    srvKinds = ctlr.GetOfficeServices(svcYm, styleNo)
                End If
            Else
                '[09]定期定員制の表示の場合
                srvKinds = ctlr.GetOfficeServices(svcYm, styleNo)

            End If
        Else
            srvKinds = ctlr.GetOfficeServices(svcYm, styleNo)
        End If
        '2015.04付け改正ここまで
        'サービス項目セット  コンボボックスの再設定
        Dim srv As ServiceKind
        Dim tmp As String
        ' Each item shows "code：name", and the ServiceKind added here is read back later as
        ' SubItems(1).
        Me.icmb_ServiceKindCode.Items.Clear()
        For j = 0 To srvKinds.Count - 1
            srv = CType(srvKinds(j), OfficeService).GetServiceKind()
            tmp = srv.GetServiceKindCode() & "：" & srv.GetServiceKindName()
            Me.icmb_ServiceKindCode.Items.Add(tmp)
            Me.icmb_ServiceKindCode.Items(j).SubItems.Add(srv)
        Next j
        '選択解除
        '初期化
        Me.icmb_ServiceKindCode.SelectedIndex = -1
        ' For styles 07, 20, 25 and 08 with existing detail rows, the kind matching the first
        ' row's detail (column 12) is reselected. If none matches, the selection stays at -1.
        If Me.spr_MeisaiList_Sheet1.RowCount > 0 And (styleInvoice.GetBasicInfo.GetStyleNo = "07" Or styleInvoice.GetBasicInfo.GetStyleNo = "20" Or styleInvoice.GetBasicInfo.GetStyleNo = "25" Or styleInvoice.GetBasicInfo.GetStyleNo = "08") Then
            For i = 0 To Me.icmb_ServiceKindCode.Items.Count - 1
                If CType(Me.icmb_ServiceKindCode.Items(i).SubItems(1).Value, ServiceKind).GetServiceKindCode = CType(CType(Me.spr_MeisaiList_Sheet1.Cells(0, 12).Value, DetailInfo).GetCareService, Service).GetServiceKindCode Then
                    Me.icmb_ServiceKindCode.SelectedIndex = i
                    Exit For
                End If
            Next i
        Else
            ' Otherwise style 03 with an empty creation type defaults to kind "31" and style 14 to
            ' kind "34". If that code is absent, nothing is selected.
            If srvKinds.Count > 0 Then
                '[03]短期入所生活介護費 
                If styleInvoice.GetBasicInfo().GetStyleNo().Equals("03") AndAlso styleInvoice.GetBasicInfo().GetCreationType().Equals(String.Empty) Then
                    For i = 0 To Me.icmb_ServiceKindCode.Items.Count - 1
                        If CType(Me.icmb_ServiceKindCode.Items(i).SubItems(1).Value, ServiceKind).GetServiceKindCode.Equals("31") Then
                            Me.icmb_ServiceKindCode.SelectedIndex = i
                            Exit For
                        End If
                    Next
                ElseIf styleInvoice.GetBasicInfo().GetStyleNo().Equals("14") AndAlso styleInvoice.GetBasicInfo().GetCreationType().Equals(String.Empty) Then
                    For i = 0 To Me.icmb_ServiceKindCode.Items.Count - 1
                        If CType(Me.icmb_ServiceKindCode.Items(i).SubItems(1).Value, ServiceKind).GetServiceKindCode.Equals("34") Then
                            Me.icmb_ServiceKindCode.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    ' Any other style takes the first listed kind.
                    Me.icmb_ServiceKindCode.SelectedIndex = 0
                End If
            End If
        End If

        ''サービス項目変更に伴う入力切替メソッドコール()
        SetServiceKindCode()

        ''サービス項目変更に伴う項目切替メソッドコール()
        If Me.icmb_ServiceKindCode.SelectedItem Is Nothing Then
            '明細リスト
            If Me.spr_List_Sheet1.RowCount > 0 Then
                ' The active row is cleared before every row of the list is removed.
                Me.spr_List_Sheet1.ActiveRowIndex = -1
                Me.spr_List_Sheet1.Rows.Remove(0, Me.spr_List_Sheet1.RowCount)
            End If
        Else
            Dim srvKind As ServiceKind = GetSelectedServiceKind()
            ''2006.4改正
            If styleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("200604") >= 0 Then
                If srvKind.CanUseExternalService Then
                    Me.chk_Kagensan.Checked = False
                    Me.chk_Kagensan.Visible = False
                    Me.lbl_ExternalService.Visible = True
                    Me.icmb_ExternalService.Visible = True
                    Me.icmb_ExternalService.SelectedIndex = -1
                    If Me.icmb_ExternalService.Items.Count = 0 Then
                        ' External service kinds load only while the combo is empty, so later kind
                        ' changes keep the first list.
                        Me.SetExternalServiceKinds(srvKind.GetServiceKindCode)
                    End If
                Else
                    Me.lbl_ExternalService.Visible = False
                    Me.icmb_ExternalService.Visible = False
                    Me.icmb_ExternalService.Text = ""
                    Me.chk_Kagensan.Checked = False
                    Me.chk_Kagensan.Visible = True
                End If
            End If
            ' A fresh option condition is built on each change. Old-measure data is added only for
            ' style 08.
            Me.optionCondition = New ServiceMasterOptionSearchCondition
            Me.optionCondition.SetCareState(styleInvoice.GetBasicInfo().GetCareStateCode())
            If styleInvoice.GetBasicInfo().GetStyleNo = "08" Then
                Me.optionCondition.SetOldMeasure(styleInvoice.GetBasicInfo().GetOldMeasure)
            End If
            ' The search condition is keyed by office number, service kind code and service month.
            Me.searchCondition = Me.LoadServiceMasterSearchCondition(GetOffice().GetOfficeNo, srvKind.GetServiceKindCode, styleInvoice.GetBasicInfo().GetServiceYmm)
            Me.SetServiceCodeList(srvKind)

            ' The handler is detached so that resetting the checkbox does not trigger
            ' chk_Kagensan_CheckedChanged, and it is reattached afterwards.
            RemoveHandler chk_Kagensan.CheckedChanged, AddressOf chk_Kagensan_CheckedChanged
            Me.chk_Kagensan.Checked = False
            AddHandler chk_Kagensan.CheckedChanged, AddressOf chk_Kagensan_CheckedChanged

        End If
    End Sub

#End Region

#Region "InvoiceData実行系"


#Region "ゲッター"

    Private Function GetSSHokensyaCD() As String
        Dim ret As String = String.Empty

        ' With no facility insurer, or an empty code, the insurance number is used from its third
        ' character, so "12345678" gives "345678". Otherwise the facility insurer code is
        ' returned.
        If Me.cmb_ShisetsuInsurance.SelectedItem Is Nothing OrElse String.Empty.Equals(CType(Me.cmb_ShisetsuInsurance.SelectedItem.SubItems(1).Value, UserJusyochi).GetSSHokensyaCD()) Then
            ret = styleInvoice.GetBasicInfo().GetInsuranceNo().Substring(2)
        Else
            ret = CType(Me.cmb_ShisetsuInsurance.SelectedItem.SubItems(1).Value, UserJusyochi).GetSSHokensyaCD()
        End If

        Return ret
    End Function
#End Region

#End Region


End Class
End Namespace
