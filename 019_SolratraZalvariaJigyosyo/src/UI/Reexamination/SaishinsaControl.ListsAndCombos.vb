' Fills the re-examination screen's drop-down lists and its two spreadsheet grids, forwards grid
' double-clicks to button handlers, and prints the re-examination list. Each combo setter gets a
' list from a new ReexaminationController, clears the combo, and adds one entry per record: the
' display text is "code：name" and the bare code goes in a sub-item. The billing-ledger grid keeps
' each detail object in column 4 and the request grid keeps each request object in column 7. The
' selection getters and the print routine read those object columns back. The row-select helpers
' set ActiveRowIndex, which is the row the getters use.
Option Strict On
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.Controller.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports System.Windows.Forms

Namespace UI.Reexamination
Partial Public Class SaishinsaControl
    Inherits System.Windows.Forms.UserControl

#Region "初期設定処理"

#Region "サービス項目を設定する"
    ''' <summary>
    ''' サービス項目を設定する
    ''' </summary>
    ''' <param name="serviceYM"></param>
    ''' <param name="serviceKindCode"></param>
    ''' <remarks></remarks>
    Private Sub SetServiceItems(ByVal serviceYM As String, ByVal serviceKindCode As String)
        ' Builds the service-item list in a fixed order: the "0000" entry first, then any
        ' medical-care entries for the kind codes tested below, then the service items returned by
        ' GetServiceItems.
        Dim controller As New ReexaminationController
        Dim rowIndex As Integer
        Dim items As IList

        'サービス項目（サービスコード）を取得する
        items = controller.GetServiceItems(serviceYM, serviceKindCode)

        'サービス項目にセットする
        With icmb_ServiceItem
            ' Clearing both the entries and the typed text keeps a selection from a previous kind
            ' or month from surviving the rebuild.
            .Items.Clear()
            .Text = ""
            'サービスコードに"0000"を追加する
            rowIndex = .Items.Add("0000")
            .Items(rowIndex).SubItems.Add("0000")

            '法定代理行為のとき、医療を追加する
            If serviceKindCode = "23" OrElse _
                    serviceKindCode = "26" OrElse _
                    serviceKindCode = "53" Then

                ' For kind codes 23, 26 and 53, the medical-care master rows go between "0000" and
                ' the service items. For example, code "1111" with name "A" is shown as "1111：A",
                ' with "1111" as the sub-item.
                Dim serviceMedicalItems As IList = controller.GetMedicalCareMaster("60", serviceYM)
                Dim i As Integer
                For i = 0 To serviceMedicalItems.Count - 1
                    'アイテム名（サービス項目名称と項目コード）を作成する
                    Dim item As Business.Master.TO.MedicalCare = DirectCast(serviceMedicalItems(i), Business.Master.TO.MedicalCare)
                    Dim itemName As String = item.GetServiceItemCode() & "：" & item.GetServiceName()
                    rowIndex = .Items.Add(itemName)
                    .Items(rowIndex).SubItems.Add(item.GetServiceItemCode())
                Next

            ElseIf serviceKindCode = "22" OrElse _
                serviceKindCode = "25" OrElse _
                serviceKindCode = "52" Then

                ' Only a service month whose first day is on or after the fixed cutoff adds
                ' medical-care rows for kinds 22, 25 and 52. Appending "01" means serviceYM is
                ' compared as year plus month, so an earlier month goes straight to the service
                ' items.
                If DateUtil.ToDate("20080501") <= DateUtil.ToDate((serviceYM) & "01") Then

                    Dim serviceMedicalItems As IList = controller.GetMedicalCareMaster("70", serviceYM)
                    Dim i As Integer
                    For i = 0 To serviceMedicalItems.Count - 1
                        'アイテム名（サービス項目名称と項目コード）を作成する
                        Dim item As Business.Master.TO.MedicalCare = DirectCast(serviceMedicalItems(i), Business.Master.TO.MedicalCare)
                        Dim itemName As String = item.GetServiceItemCode() & "：" & item.GetServiceName()
                        rowIndex = .Items.Add(itemName)
                        .Items(rowIndex).SubItems.Add(item.GetServiceItemCode())
                    Next

                End If

            End If
            'アイテム名（サービス項目名称と項目コード）を作成する
            Dim i2 As Integer
            ' The service items are cast to Service rather than MedicalCare, but they use the same
            ' "code：name" text and code sub-item, so callers read the sub-item the same way for
            ' every entry.
            For i2 = 0 To items.Count - 1
                Dim item As Business.Master.TO.Service = DirectCast(items(i2), Business.Master.TO.Service)
                Dim itemName As String = item.GetServiceItemCode() & "：" & item.GetServiceName()
                rowIndex = .Items.Add(itemName)
                .Items(rowIndex).SubItems.Add(item.GetServiceItemCode())
            Next


        End With
    End Sub
#End Region

#Region "サービス項目を設定する"
    ''' <summary>
    ''' サービス項目を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetServiceItems(ByVal serviceItemCode As String)
        ' Replaces the list with a single entry whose display text and sub-item are both the given
        ' code. Unlike the other overload, it leaves the combo's Text unchanged.
        Dim rowIndex As Integer

        'サービス項目にセットする
        icmb_ServiceItem.Items.Clear()
        rowIndex = icmb_ServiceItem.Items.Add(serviceItemCode)
        icmb_ServiceItem.Items(rowIndex).SubItems.Add(serviceItemCode)
    End Sub
#End Region

#Region "依頼対象外項目を設定する"
    ''' <summary>
    ''' 依頼対象外項目を設定する
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <remarks></remarks>
    Private Sub SetRequestTargetItems(ByVal serviceKindCode As String)
        Dim controller As New ReexaminationController
        Dim rowIndex As Integer
        Dim items As IList
        Dim serviceYM As String

        'サービス年月（平成）を変換する
        serviceYM = DateUtil.ToDominicalMonth(idt_ServiceYM.Text)

        '依頼対象外項目を取得する
        items = controller.GetRequestTargetItems(serviceKindCode, serviceYM)

        '依頼対象外項目にセットする
        With icmb_RequestTargetItem
            .Items.Clear()
            .Text = ""
            For i As Integer = 0 To items.Count - 1
                'アイテム名（項目コードと項目名称）を作成する
                Dim item As Business.ControlMaster.TO.CodeName = DirectCast(items(i), Business.ControlMaster.TO.CodeName)
                ' Same format as the service items: code, full-width colon, name, with the bare
                ' code kept in the sub-item for lookup.
                Dim itemName As String = item.GetCode & "：" & item.GetName
                rowIndex = .Items.Add(itemName)
                .Items(rowIndex).SubItems.Add(item.GetCode())
            Next
        End With
    End Sub
#End Region

#Region "依頼事由を設定する"
    ''' <summary>
    ''' 依頼事由を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetRequestReasons()
        ' Takes no arguments, so the reason list does not depend on the service kind or month,
        ' unlike the other two combo setters.
        Dim controller As New ReexaminationController
        Dim rowIndex As Integer
        Dim items As IList

        '依頼事由を取得する
        items = controller.GetRequestReasons()

        '依頼事由にセットする
        With icmb_RequestReason
            .Items.Clear()
            .Text = ""
            For i As Integer = 0 To items.Count - 1
                'アイテム名（項目コードと項目名称）を作成する
                Dim item As Business.ControlMaster.TO.CodeName = DirectCast(items(i), Business.ControlMaster.TO.CodeName)
                Dim itemName As String = item.GetCode & "：" & item.GetName
                rowIndex = .Items.Add(itemName)
                .Items(rowIndex).SubItems.Add(item.GetCode())
            Next
        End With
    End Sub
#End Region

#Region "［サービス種類］KeyDownイベント"
    ''' <summary>
    ''' Delete on the service kind also clears the service-item and request-target-item selections,
    ''' because both lists are built from a kind code. The request reason is left as it is.
    ''' </summary>
    Private Sub icmb_ServiceKind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_ServiceKind.KeyDown
        ' DELキーを押下押下されたとき
        If e.KeyCode = Keys.Delete Then
            icmb_ServiceKind.SelectedIndex = -1
            icmb_ServiceItem.SelectedIndex = -1
            icmb_RequestTargetItem.SelectedIndex = -1
        End If
    End Sub
#End Region

#Region "［サービス項目］KeyDownイベント"
    ''' <summary>
    ''' Delete clears only this combo's selection; the other combos keep theirs.
    ''' </summary>
    Private Sub icmb_ServiceItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_ServiceItem.KeyDown
        ' DELキーを押下押下されたとき
        If e.KeyCode = Keys.Delete Then
            icmb_ServiceItem.SelectedIndex = -1
        End If
    End Sub
#End Region

#Region "［依頼対象外項目］KeyDownイベント"
    ''' <summary>
    ''' Delete clears only the request-target-item selection.
    ''' </summary>
    Private Sub icmb_RequestTargetItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_RequestTargetItem.KeyDown
        ' DELキーを押下押下されたとき
        If e.KeyCode = Keys.Delete Then
            icmb_RequestTargetItem.SelectedIndex = -1
        End If
    End Sub
#End Region

#Region "［依頼事由］KeyDownイベント"
    ''' <summary>
    ''' Delete clears only the request-reason selection.
    ''' </summary>
    Private Sub icmb_RequestReason_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_RequestReason.KeyDown
        ' DELキーを押下押下されたとき
        If e.KeyCode = Keys.Delete Then
            icmb_RequestReason.SelectedIndex = -1
        End If
    End Sub
#End Region

#End Region

#Region "国保連請求台帳リスト操作処理"

#Region "国保連請求台帳リストをセットする"
    ''' <summary>
    ''' 国保連請求台帳リストをセットする
    ''' </summary>
    ''' <param name="examinationYM"></param>
    ''' <remarks></remarks>
    Private Sub SetUnitageNotificationList(ByVal examinationYM As String)
        ' One grid row is added per detail, not per header. Each header supplies the target month
        ' and file name used to fetch its details, so a header with no details adds nothing.
        Dim controller As New ReexaminationController
        Dim values As IList
        Dim sheet As FarPoint.Win.Spread.Model.ISheetDataModel

        '国保連請求台帳ヘッダ情報を取得する
        values = controller.GetUnitageNotifications(examinationYM)

        'リストをクリアする
        sheet = spr_UnitageNotification_Sheet1.Models.Data
        ' Setting RowCount to zero drops the previous rows before the refill.
        sheet.RowCount = 0

        '国保連請求台帳ヘッダ情報毎に繰り返し
        For i As Integer = 0 To values.Count - 1
            Dim unitageNotificationHeader As UnitageNotificationHeader = DirectCast(values(i), UnitageNotificationHeader)

            '国保連請求台帳詳細情報を取得する
            Dim unitageNotificationDetails As IList = controller.GetUnitageNotificationDetails(unitageNotificationHeader.GetTargetYM, _
                                                                                              unitageNotificationHeader.GetFileName)

            '国保連請求台帳詳細情報毎に繰り返し
            For j As Integer = 0 To unitageNotificationDetails.Count - 1
                ' The total row count is not known until every header's details are fetched, so
                ' the grid grows one row at a time and RowCount - 1 is the new row. Column 4 gets
                ' the detail object itself, which GetSelectedUnitageNotificationDetail reads back.
                sheet.RowCount += 1

                'サービス年月をセットする
                Dim unitageNotificationDetail As UnitageNotificationDetail = DirectCast(unitageNotificationDetails(j), UnitageNotificationDetail)
                Dim serviceYM As String = DateUtil.ToJapaneseMonth(unitageNotificationDetail.GetServiceYM)
                ' The cell shows "H", then the characters at indexes 2–3, a dot, then those at
                ' indexes 5–6 of the converted month. Converted text shorter than seven characters
                ' would throw here.
                serviceYM = "H" & serviceYM.Substring(2, 2) & "." & serviceYM.Substring(5, 2)
                sheet.SetValue(sheet.RowCount - 1, 0, serviceYM)

                '被保険者番号をセットする
                sheet.SetValue(sheet.RowCount - 1, 1, unitageNotificationDetail.GetInsuredNo)

                '利用者氏名をセットする
                sheet.SetValue(sheet.RowCount - 1, 2, unitageNotificationDetail.GetUserName)

                '種類-項目をセットする
                sheet.SetValue(sheet.RowCount - 1, 3, unitageNotificationDetail.GetServiceKindCode & "-" & unitageNotificationDetail.GetServiceItemCode)

                '国保連請求台帳詳細情報オブジェクトをセットする
                sheet.SetValue(sheet.RowCount - 1, 4, unitageNotificationDetail)
            Next
        Next

        'リストにレコードが含まれていたとき
        If sheet.RowCount > 0 Then

            '最初の行を選択する()
            SelectUnitageNotificationRow(0)

            '負担金額書出し対象者を取得するボタンを使用可にする
            btn_Right.Enabled = True

        Else

            '負担金額書出し対象者を取得するボタンを使用不可にする
            btn_Right.Enabled = False

        End If

    End Sub
#End Region

#Region "国保連請求台帳リストで行を選択する"
    ''' <summary>
    ''' 国保連請求台帳リストで行を選択する
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectUnitageNotificationRow(ByVal rowIndex As Integer)

        '選択行をクリアする
        spr_UnitageNotification_Sheet1.ClearSelection()

        '行を選択する
        spr_UnitageNotification_Sheet1.ActiveRowIndex = rowIndex
        ' The active row is set before the highlight because the getters read ActiveRowIndex.
        ' AddSelection marks one row, two columns wide, starting at column 0.
        spr_UnitageNotification_Sheet1.AddSelection(rowIndex, 0, 1, 2)

    End Sub
#End Region

#Region "選択中の国保連請求台帳詳細情報を取得する"
    ''' <summary>
    ''' 選択中の国保連請求台帳詳細情報を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedUnitageNotificationDetail() As UnitageNotificationDetail

        ' Returns the object that SetUnitageNotificationList stored in column 4 of the active row,
        ' so it reflects the last call to SelectUnitageNotificationRow or the user's own row
        ' change.
        Dim rowIndex As Integer
        Dim unitageNotificationDetail As UnitageNotificationDetail

        '選択行インデックスを取得する
        rowIndex = spr_UnitageNotification_Sheet1.ActiveRowIndex

        '国保連請求台帳詳細情報オブジェクトを取得する
        unitageNotificationDetail = DirectCast(spr_UnitageNotification_Sheet1.Cells.Get(rowIndex, 4).Value, UnitageNotificationDetail)

        Return unitageNotificationDetail

    End Function
#End Region

#End Region

#Region "再審査依頼リスト操作処理"

#Region "再審査依頼リストをセットする"
    ''' <summary>
    ''' 再審査依頼リストをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetReexaminationList()
        ' Unlike the ledger grid, each request is one row, so the row count is known up front and
        ' is set once.
        Dim controller As New ReexaminationController
        Dim values As IList
        Dim sheet As FarPoint.Win.Spread.Model.ISheetDataModel

        '再審査依頼情報を取得する
        values = controller.GetReexaminations()

        'リストをクリアする
        sheet = spr_Reexamination_Sheet1.Models.Data
        ' Resetting to zero first discards old cell values before the grid is resized to the new
        ' count.
        sheet.RowCount = 0

        '再審査依頼情報の件数分レコードを追加する
        sheet.RowCount = values.Count

        '再審査依頼情報毎に繰り返し
        For i As Integer = 0 To values.Count - 1
            Dim reexaminationRequest As Business.Reexamination.TO.ReexaminationRequest = DirectCast(values(i), Business.Reexamination.TO.ReexaminationRequest)
            Dim insuranceNo As String = reexaminationRequest.GetUnitageNotificationDetail.GetInsuranceNo
            ' An eight-character insurer number that starts with "00" is shown without that
            ' prefix. For example, "00123456" becomes "123456", while "01234567" or a
            ' six-character number stays as it is.
            If insuranceNo.Length = 8 AndAlso insuranceNo.Substring(0, 2).Equals("00") Then
                insuranceNo = insuranceNo.Substring(2)
            End If
            sheet.SetValue(i, 0, insuranceNo)                                               '保険者番号
            sheet.SetValue(i, 1, reexaminationRequest.GetUnitageNotificationDetail.GetInsuredNo()) '被保険者番号
            ' The converted month is shown as is, unlike the ledger grid, which reshapes it into
            ' an "H" form.
            sheet.SetValue(i, 2, (DateUtil.ToJapaneseMonth((reexaminationRequest.GetUnitageNotificationDetail.GetServiceYM()))))   'サービス年月
            sheet.SetValue(i, 3, (reexaminationRequest.GetUnitageNotificationDetail.GetServiceKindCode() & "-" & _
                                  reexaminationRequest.GetUnitageNotificationDetail.GetServiceItemCode()))              '対象サービスコード
            sheet.SetValue(i, 4, reexaminationRequest.GetRequestUnitage)                    '再審査単位数
            ' The target item and the reason are joined with no separator, so the cell holds both
            ' codes one after the other.
            sheet.SetValue(i, 5, (reexaminationRequest.GetRequestTargetItem() & _
                                  reexaminationRequest.GetRequestReason()))                 '再審査依頼（項目#事由）
            sheet.SetValue(i, 6, reexaminationRequest.GetInvoiceYmmSeqNo)                   '受付審査年月回数（実績通番）
            ' Column 7 holds the request object, which GetSelectedReexaminationRequest and
            ' PrintReexaminationRequest read back.
            sheet.SetValue(i, 7, reexaminationRequest)                                      '再審査依頼クラス
        Next

        'レコード件数を表示する
        lbl_TitleRegistrationNumber.Text = sheet.RowCount.ToString("##0") & " 件"

        'リストにレコードが含まれていたとき
        If sheet.RowCount > 0 Then

            '最初の行を選択する
            SelectReexaminationRow(0)

            '削除ボタンを使用可にする
            btn_Delete.Enabled = True

            '印刷ボタンを使用可にする
            tlb_btn_Print.Enabled = True

        Else

            '削除ボタンを使用不可にする
            btn_Delete.Enabled = False

            '印刷ボタンを使用不可にする
            tlb_btn_Print.Enabled = False

        End If

    End Sub
#End Region

#Region "再審査依頼リストで行を選択する"
    ''' <summary>
    ''' 再審査依頼リストで行を選択する
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectReexaminationRow(ByVal rowIndex As Integer)

        '選択行をクリアする
        spr_Reexamination_Sheet1.ClearSelection()

        '行を選択する
        spr_Reexamination_Sheet1.ActiveRowIndex = rowIndex
        ' As with the ledger grid, ActiveRowIndex is what the getter reads, and the highlight
        ' covers two columns of the row.
        spr_Reexamination_Sheet1.AddSelection(rowIndex, 0, 1, 2)

    End Sub
#End Region

#Region "選択中の再審査依頼情報を取得する"
    ''' <summary>
    ''' 選択中の再審査依頼情報を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedReexaminationRequest() As Business.Reexamination.TO.ReexaminationRequest

        ' Returns the request object from column 7 of the active row, as stored by
        ' SetReexaminationList.
        Dim rowIndex As Integer
        Dim reexaminationRequest As Business.Reexamination.TO.ReexaminationRequest

        '選択行インデックスを取得する
        rowIndex = spr_Reexamination_Sheet1.ActiveRowIndex

        '再審査依頼情報オブジェクトを取得する
        reexaminationRequest = DirectCast(spr_Reexamination_Sheet1.Cells.Get(rowIndex, 7).Value, Business.Reexamination.TO.ReexaminationRequest)

        Return reexaminationRequest

    End Function
#End Region

#End Region

#Region "入力チェック処理"
#End Region

#Region "コントロールイベント処理"

#Region "国保連請求台帳リストセルダブルクリック処理"
    ''' <summary>
    ''' A double-click on a body cell runs the same code as btn_Right and then cancels the grid's
    ''' default double-click handling. A header double-click returns before either step, so the
    ''' default behaviour still runs.
    ''' </summary>
    Private Sub spr_UnitageNotification_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_UnitageNotification.CellDoubleClick

        'ヘッダをダブルクリックしても無視する
        If e.ColumnHeader Then
            Exit Sub
        End If

        '負担金額書出し対象者を取得するボタンがクリックされたときと同じ動作をする
        btn_Right_Click(sender, e)

        'デフォルトのイベントを上書きする
        e.Cancel = True

    End Sub
#End Region

#Region "再審査依頼リストセルダブルクリック処理"
    ''' <summary>
    ''' A double-click on a body cell acts like btn_Delete and cancels the default handling. A
    ''' header double-click is left to the grid.
    ''' </summary>
    Private Sub spr_Reexamination_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Reexamination.CellDoubleClick

        'ヘッダをダブルクリックしても無視する
        If e.ColumnHeader Then
            Exit Sub
        End If

        '削除ボタンがクリックされたときと同じ動作をする
        btn_Delete_Click(sender, e)

        'デフォルトのイベントを上書きする
        e.Cancel = True

    End Sub
#End Region

#Region "タブが選択されたときの処理"
    ''' <summary>
    ''' タブが選択されたときの処理
    ''' </summary>
    ''' <param name="tabIndex"></param>
    ''' <remarks></remarks>
    Private Sub tab_InformationSelected(ByVal tabIndex As Integer)

        ' Only switches the visible tab page; any work tied to the new tab happens in handlers for
        ' the tab control's own events.
        tab_Information.SelectedIndex = tabIndex

    End Sub
#End Region

#End Region

#Region "メニュー項目の使用可否を切り替える処理"
#End Region

#Region "帳票印刷・CSV出力処理"

#Region "再審査依頼書を印刷する"
    ''' <summary>
    ''' Prints the rows already loaded in the request grid, in grid order, by collecting each row's
    ''' column-7 object. Requests are not fetched again, so the report matches the list as last set
    ''' by SetReexaminationList.
    ''' </summary>
    Private Sub PrintReexaminationRequest()

        'Spreadからデータを取り出す
        Dim dataList As IList = New ArrayList
        For i As Integer = 0 To spr_Reexamination_Sheet1.RowCount - 1
            Dim data As Business.Reexamination.TO.ReexaminationRequest = _
                    DirectCast(spr_Reexamination_Sheet1.Cells.Get(i, 7).Value, Business.Reexamination.TO.ReexaminationRequest)
            dataList.Add(data)
        Next

        '印刷情報（ヘッダ情報・印字データ）生成、印刷実行
        Dim print As New Solratra.Zalvaria.Jigyosyo.Print.ReexaminationReportPrint
        print.Print(dataList)

    End Sub
#End Region

#End Region

End Class
End Namespace
