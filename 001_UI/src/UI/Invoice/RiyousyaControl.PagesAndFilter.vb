' Works out how many extra invoice pages are needed and drives the user-search panel of the
' invoice screen. Four page-count functions each walk a list of style invoices, count the rows of
' one kind, divide them into fixed-size pages rounded up, and add the results across invoices.
' Where the count depends on OptionStyleInvoice data, a failed cast, a null list or any exception
' makes the whole function return 0. The click handlers for refine and clear show a waiting form
' and rebuild the user list. They also store the search criteria in shared fields and reset the
' grid and tab state in a fixed order.
Imports System.Math

Namespace UI.Invoice
Partial Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    ''' <summary>
    ''' 基本詳細チェック数
    ''' </summary>
    Private Const DETAILCNT As Integer = 26
    ''' <summary>
    ''' 特記チェック数
    ''' </summary>
    Private Const SSPECIFICCNT As Integer = 20

    ''' <summary>
    ''' 特記入力欄の最大入力行数を取得する
    ''' </summary>
    ''' <param name="styleInvoices">請求書スタイルリスト</param>
    ''' <returns>特記の入力項目から必要となるページ数</returns>
    Public Function GetSpecificPage(ByVal styleInvoices As IList) As Integer

        ' Starts at 1 and is reset to 1 on each invoice's first row, so it counts groups of rows
        ' that share a wound name.
        Dim specificMaxPage As Integer = 1
        Dim totalMaxPage As Integer = 0
        Dim styleInvoice As Business.Invoice.OptionStyleInvoice = Nothing
        Dim consultationList As IList = Nothing
        Dim woundname As String = String.Empty

        ' Any element that is not an OptionStyleInvoice fails the DirectCast, and the Catch
        ' returns 0 for the whole call.
        For Each tmp As Business.Invoice.IStyleInvoice In styleInvoices
            Try
                styleInvoice = DirectCast(tmp, Business.Invoice.OptionStyleInvoice)

                consultationList = New ArrayList()
                '必要ページ数が計算可能な場合
                If styleInvoice.GetSpecificConsultationList() Is Nothing Then
                    ' A null list stops the loop at once, so totals already added for earlier
                    ' invoices are dropped and 0 is returned.
                    Return 0
                End If

                ' An invoice with an empty list adds no pages.
                If 0 <> styleInvoice.GetSpecificConsultationList().Count Then
                    consultationList = styleInvoice.GetSpecificConsultationList()
                    woundname = String.Empty
                    For cnt As Integer = 0 To consultationList.Count - 1
                        Dim info As Business.Invoice.TO.SpecificConsultation = _
                                        DirectCast(consultationList(cnt), Business.Invoice.TO.SpecificConsultation)

                        If cnt = 0 Then
                            woundname = info.GetWoundName
                            specificMaxPage = 1
                        End If

                        '疾病名と部位が前のレコードと違う場合
                        If cnt <> 0 And Not woundname.Equals(info.GetWoundName) And Not info.GetWoundName.Equals(String.Empty) Then

                            specificMaxPage = specificMaxPage + 1
                            woundname = info.GetWoundName
                        End If
                    Next

                    ' Four groups fit on a page, rounded up: 3 groups give 0 + 1 = 1 page, 5 give
                    ' 1 + 1 = 2, and 8 give exactly 2.
                    If specificMaxPage Mod 4 = 0 Then
                        totalMaxPage = totalMaxPage + (specificMaxPage \ 4)
                    Else
                        totalMaxPage = totalMaxPage + (specificMaxPage \ 4) + 1
                    End If
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return totalMaxPage
    End Function

    ''' <summary>
    ''' 内訳入力欄の最大入力行数、入院患者入力欄の最大必要ページ数を取得する
    ''' </summary>
    ''' <param name="styleInvoiceList">請求書スタイルリスト</param>
    ''' <returns>内訳・入院患者等の入力項目から必要となるページ数</returns>
    Public Function GetDetailPage(ByVal styleInvoiceList As IList) As Integer

        Dim detailMax As Integer = 0
        Dim InpatientMaxPage As Integer = 0
        Dim DetailMaxPage As Integer = 0
        Dim InpatientPage As Integer = 0
        Dim totalMaxPage As Integer = 0
        Dim detaillist As IList = Nothing
        Dim Inpatientlist As IList = New ArrayList()
        Dim recidenceInfoList As IList = Nothing
        Dim cntRecidence As Integer = 0

        For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoiceList

            ' The return value of GetBasicInfo is discarded; the call is made before the two lists
            ' are read.
            styleInvoice.GetBasicInfo()
            detaillist = styleInvoice.GetPrintDetailInfoList
            recidenceInfoList = styleInvoice.GetResidenceDetailInfoList()

            ' Only OptionStyleInvoice supplies inpatient rows; for other types the cast throws,
            ' the exception is swallowed and Inpatientlist is left empty.
            Try
                'スタイル３のみ呼ばれる（入院患者取得）
                Inpatientlist = DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice).GetImprisonedPersonDetailList()
            Catch ex As Exception
                Inpatientlist = New ArrayList()
            End Try

            ' The first 14 detail rows, 5 residence rows and 6 inpatient rows fit on the base sheet;
            ' only the surplus needs extra pages.
            detailMax = detaillist.Count - BASICDETAILCNT
            cntRecidence = recidenceInfoList.Count - 5
            InpatientMaxPage = Inpatientlist.Count - 6

            ' Pages are added only when at least one of the three surpluses is positive. An
            ' invoice whose rows all fit on the base sheet adds 0.
            If Not detailMax <= 0 Or Not InpatientMaxPage <= 0 Or Not cntRecidence <= 0 Then
                '詳細ページを求める場合
                If detailMax Mod DETAILCNT = 0 Then
                    DetailMaxPage = detailMax / DETAILCNT
                Else
                    DetailMaxPage = ((detailMax - (detailMax Mod DETAILCNT)) \ DETAILCNT) + 1
                End If

                ' Inpatient surplus is paged SSPECIFICCNT rows at a time. A surplus of 20 divides
                ' exactly and gives 1 page, and 21 gives 2.
                If InpatientMaxPage Mod SSPECIFICCNT = 0 Then
                    InpatientPage = InpatientMaxPage / SSPECIFICCNT
                Else
                    InpatientPage = ((InpatientMaxPage - (InpatientMaxPage Mod SSPECIFICCNT)) \ SSPECIFICCNT) + 1
                End If


                If cntRecidence Mod 9 = 0 Then
                    cntRecidence = cntRecidence / 9
                Else
                    ' Residence surplus is paged 9 rows at a time: 10 rows gives 2 pages.
                    cntRecidence = ((cntRecidence - (cntRecidence Mod 9)) \ 9) + 1
                End If

                ' The invoice adds the largest of the three page counts, not their sum. With
                ' detail 2, inpatient 1 and residence 1, it adds 2.
                totalMaxPage = totalMaxPage + getMax(DetailMaxPage, InpatientPage, cntRecidence)
            End If
        Next
        Return totalMaxPage
    End Function
    ''' <summary>
    ''' リクレエーション入力欄の最大入力行数を取得する
    ''' </summary>
    ''' <param name="styleInvoices">請求書スタイルリスト</param>
    ''' <returns>リクレエーションから計算した必要ページ数</returns>
    Public Function GetRecuprationPage(ByVal styleInvoices As IList) As Integer

        Dim pageNum As Integer = 0
        Dim totalMaxPage As Integer = 0

        ' Each invoice must be an OptionStyleInvoice; otherwise the Catch returns 0 for the whole
        ' call.
        For Each tmp As Business.Invoice.IStyleInvoice In styleInvoices
            Try
                Dim detailsList As IList = DirectCast(tmp, Business.Invoice.OptionStyleInvoice).GetRecuperationEmergencyDetailList()

                If detailsList Is Nothing Then
                    ' A null list discards any total built so far and returns 0.
                    Return 0
                End If
                ' Four rows per page, rounded up: 9 rows give 2 + 1 = 3 pages, 8 give 2, and an
                ' empty list gives 0.
                If detailsList.Count Mod 4 = 0 Then
                    pageNum = detailsList.Count / 4
                Else
                    pageNum = (detailsList.Count \ 4) + 1
                End If
                totalMaxPage = totalMaxPage + pageNum
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return totalMaxPage
    End Function

    ''' <summary>
    ''' 特養入力欄の最大入力行数を取得する
    ''' </summary>
    ''' <param name="styleInvoices">請求書スタイルリスト</param>
    ''' <returns>特養から必要なページ数</returns>
    Public Function GetRecuprationSyoteiPage(ByVal styleInvoices As IList) As Integer

        Dim pageNum As Integer = 0
        Dim totalMaxPage As Integer = 0

        For Each tmp As Business.Invoice.IStyleInvoice In styleInvoices
            Try
                ' Any invoice that is not an OptionStyleInvoice makes the Catch return 0 for every
                ' invoice.
                Dim detailsList As IList = DirectCast(tmp, Business.Invoice.OptionStyleInvoice).GetRecuperationEmergencySyoteiDetailList()
                If detailsList Is Nothing Then
                    Return 0
                End If
                ' Three rows per page, rounded up: 7 rows give 2 + 1 = 3 pages, 6 give 2, and 0
                ' rows add nothing.
                If detailsList.Count Mod 3 = 0 Then
                    pageNum = detailsList.Count / 3
                Else
                    pageNum = (detailsList.Count \ 3) + 1
                End If

                totalMaxPage = totalMaxPage + pageNum

            Catch ex As Exception
                Return 0
            End Try
        Next

        Return totalMaxPage
    End Function


#Region "保存"


    ''' <summary>
    ''' Rejects the save by throwing InvalidDataException with a message code. This happens when a
    ''' login-office service matching the selected style's identification number has a particular
    ''' GetSyogukaizen value for a service month earlier than the cutoff in the code.
    ''' </summary>
    Private Sub officeServiceAreaCheck()
        Dim c As Controller.Invoice.DataController = New Controller.Invoice.DataController()

        Dim serviceYmm As String = Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate)

        Dim officeInfo As IList = c.GetLoginOffice.GetOfficeServices(serviceYmm)

        Dim spr_List_YoushikiBack As String = String.Empty

        ' With an empty style combo the value stays empty. It is then compared with STYLEDISPLAY
        ' and, when different, still looked up.
        If icmb_Youshiki.Items.Count > 0 Then
            spr_List_YoushikiBack = icmb_Youshiki.SubItems.Item(icmb_Youshiki.SelectedIndex)
        End If

        If spr_List_YoushikiBack <> STYLEDISPLAY Then
            Dim styleNoFromIdntNo As String = Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(spr_List_YoushikiBack, serviceYmm).GetNo()

            For Each officetmp As Business.Ledger.MOffice.TO.OfficeService In officeInfo
                If officetmp.GetServiceKind().GetIdentificationNo().GetNo().Equals(styleNoFromIdntNo) Then
                    ' The months are yyyyMM strings, so an ordinal CompareTo orders them by date.
                    If serviceYmm.CompareTo("201704") < 0 AndAlso officetmp.GetSyogukaizen() = "6" Then
                        Throw New InvalidDataException("WKW094")
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 検索情報に対して編集可能かどうか
    ''' </summary>
    ''' <param name="serachInfo">スタイル検索情報</param>
    ''' <param name="styleNo">スタイル番号</param>
    ''' <param name="serviceYmm">提供年月</param>
    Private Function editableCheck(ByVal serachInfo As Business.Invoice.TO.CreationInfo, ByVal cu As Business.Invoice.TO.CreationUser, ByVal styleNo As String, ByVal serviceYmm As String) As Boolean
        ' Fills the lookup key from the login office, the given service month, the search info's
        ' claim sequence number, the style number and the user. It returns False only when the
        ' stored invoice's NG flag is "1".
        Dim c As New Controller.Invoice.InvoiceController()
        Dim info As New Business.Invoice.TO.BasicInfo(cu.GetUser)
        info.setOffice(Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeNo())
        info.SetServiceYmm(serviceYmm)
        info.SetInvoiceYmmSeqNo(serachInfo.GetClaimYmmSeqNo())
        info.SetStyleNo(styleNo)

        If c.GetBasicInvoiceInfo(info).GetNGFlag() = "1" Then
            editableCheck = False
        Else
            editableCheck = True
        End If

    End Function
#End Region

    ''' <summary>
    ''' 最大値を取得する
    ''' </summary>
    ''' <param name="scores">比較する値</param>
    ''' <returns>最大値</returns>
    Public Function getMax(ByVal ParamArray scores() As Integer) As Integer
        ' At least one value must be passed: an empty array makes scores(0) throw. getMax(2, 0, 3)
        ' starts at 2, then rises to 3.
        Dim maxValue As Integer = scores(0)
        For idx As Integer = 1 To UBound(scores, 1)
            If maxValue < scores(idx) Then
                maxValue = scores(idx)
            End If
        Next
        Return maxValue
    End Function

    ''' <summary>
    ''' 検索時の起動処理
    ''' </summary>
    Private Sub btn_Refine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refine.Click
        ' 読み込み中表示
        Dim frm As WaitingForm = New WaitingForm()

        Try
            ' DoEvents lets the waiting form paint before the long search blocks the UI thread.
            frm.Show()
            Application.DoEvents()

            Dim TextLength = ipm_HihokensyaNo.TextLength

            '検索用ユーザー一覧を作成する
            CreateSearchUserList()
            '検索時点で検索中フラグをオン
            searchFlag = True

            '検索用情報を保持する
            ' 保険者番号
            Dim index = icmb_HokensyaNo.SelectedIndex
            ' A SelectedIndex of -1 (for example, after Delete is pressed in the combo) is stored
            ' as an empty criterion rather than read from SubItems.
            If index >= 0 Then
                searchHokensyaNo = icmb_HokensyaNo.SubItems.Item(index)
            Else
                searchHokensyaNo = String.Empty
            End If
            ' 要介護状態
            index = icmb_KaigoCondition.SelectedIndex
            If index >= 0 Then
                searchKaigoCondition = icmb_KaigoCondition.SubItems.Item(index)
            Else
                searchKaigoCondition = String.Empty
            End If
            ' フリガナ
            searchFurigana = ipm_Furigana.Text
            ' 被保険者番号
            searchHihokensyaNo = ipm_HihokensyaNo.Text
            '検索パターン１
            SearchUserList()
            SetControl(2)
            SetTabControlSort()

        Catch se As InvalidDataException
            '入力精査
            MessageBoxViewer.ShowDialog(se.GetCode()) '1032:エラー一覧
            ' Moves focus to the control named by the validation error, when there is one.
            If se.GetControl() IsNot Nothing Then se.GetControl().Focus()
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            ' The waiting form is closed on every path. Exceptions other than the two caught types
            ' still propagate after it closes.
            frm.Close()
        End Try
    End Sub

    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click

        Dim frm As WaitingForm = New WaitingForm()

        Try
            frm.Show()
            Application.DoEvents()

            '検索情報を初期化する
            SetsSyokika()
            '検索用ユーザー一覧を作成する
            CreateUserList()

            Me.SearchUserList()
            SetControl(2)
            SetTabControlSort()

        Catch se As InvalidDataException
            '入力精査
            MessageBoxViewer.ShowDialog(se.GetCode()) '1032:エラー一覧
            If se.GetControl() IsNot Nothing Then se.GetControl().Focus()
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' サービス提供範囲を表示する
    ''' </summary>
    ''' <param name="styleNo">スタイル種類番号</param>
    ''' <param name="serviceYmm">請求年月</param>
     Private Sub SetOfficeServiceInfos(ByVal styleNo As String, ByVal serviceYmm As String)

        'スタイル番号が入っていなかったら処理を飛ばす
        If String.IsNullOrEmpty(styleNo) Then
            ' Without a style number, the service-kind text box keeps its previous contents.
            Return
        End If

        '表示するサービス範囲内容
        '事業所を取得する～出力する
        Dim officeInfo As IList = Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(serviceYmm)

        Dim NewSegment As String = System.Environment.NewLine
        Dim Sankaku As String = "・"
        Dim Space As String = "　"
        Dim SpaceFourth As String = "　　"
        Dim HankakuSpace As String = " "
        Dim ServiceKindHead As String = "＜事業所台帳の対応サービス種類＞"
        'サービス種類名
        Dim serviceArea As String = ""

        ' Only office services whose identification number equals the one mapped from this style
        ' and month are listed.
        Dim OfficekasanNo As String = Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, serviceYmm).GetNo()

        For Each serviceData As Business.Ledger.MOffice.TO.OfficeService In officeInfo


            Dim serviceCodeName As String = ""
            Dim serviceTimeset As String = ""

            If serviceData.GetServiceKind().GetIdentificationNo().GetNo().Equals(OfficekasanNo) Then
                ' Names are padded with full-width spaces so the period column lines up. A
                ' 5-character name gets one space and reaches 6 columns, while names of any length
                ' other than 5 or 6 get two.
                If serviceData.GetServiceKindName().Length = 6 Then
                    serviceCodeName = Sankaku _
                + serviceData.GetServiceKindCode + ":" + serviceData.GetServiceKindName
                ElseIf serviceData.GetServiceKindName().Length = 5 Then
                    serviceCodeName = Sankaku _
                + serviceData.GetServiceKindCode + ":" + serviceData.GetServiceKindName + Space
                Else
                    serviceCodeName = Sankaku _
+ serviceData.GetServiceKindCode + ":" + serviceData.GetServiceKindName + SpaceFourth
                End If

                serviceTimeset = Util.DateUtil.ToJapaneseMonth(serviceData.GetStartMonth()) + "～" + Util.DateUtil.ToJapaneseMonth(serviceData.GetEndMonth())
                ' Each matching service becomes one new line: marker, code, colon, padded name, a
                ' half-width space, then the start to end month range.
                serviceArea = serviceArea + NewSegment + serviceCodeName + HankakuSpace + serviceTimeset

            End If

        Next

        Me.ied_ServiceKind.Text = ServiceKindHead + serviceArea
    End Sub

    ''' <summary>
    ''' 利用者情報を更新する
    ''' </summary>
    Private Sub SetInfo(ByVal userFlg As Boolean)

        Dim create As New Business.Invoice.TO.CreationInfo()
        create.SetServiceYmd(Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate))

        Dim u As Business.Ledger.MUser.TO.User = New Business.Ledger.MUser.TO.User()
        Dim c As Controller.Invoice.InvoiceController = New Controller.Invoice.InvoiceController()

        If userFlg.Equals(True) Then
            ' The user object is filled only when userFlg is True, the grid has rows, and cell 11
            ' of the selected row holds a CreationUser. Otherwise an empty User is passed on.
            If (Me.spr_List.RowCount > 0) AndAlso (Not IsNothing(spr_List.Rows.Item(selectedRowNumber).Cells(11).Value)) Then
                Dim i As Business.Invoice.TO.CreationUser = DirectCast(spr_List.Rows.Item(selectedRowNumber).Cells(11).Value, Business.Invoice.TO.CreationUser)
                u = c.GetUser(i.GetInsuredNo, i.GetInsuranceNo)
            End If
        End If

        ' The service month from the date field is always passed to the observer together with the
        ' user.
        observable.SetInfo(create, u)
    End Sub

#Region "サービス提供年月変更"

    Private Sub idt_Date_TextChanged() Handles idt_Date.TextChanged
        ' A date change passes False, so the observer receives the new month with an empty user.
        Me.SetInfo(False)
    End Sub
#End Region

#Region "被保険者一覧テーブル"
    ''' <summary>
    ''' 被保険者一覧　スクロールバーを設置する
    ''' </summary>
    ''' <param name="datagrid">対象のDataGridView</param>
    Private Sub SprList_ScrollBar_Load(ByVal datagrid As DataGridView)
        Dim childct As Control
        For Each childct In datagrid.Controls
            If TypeOf childct Is VScrollBar Then
                ' Only the first vertical scroll bar found is used.
                spr_ListVsBar = DirectCast(childct, VScrollBar)
                ' Removing before adding keeps the handler attached once, even when this runs more
                ' than once.
                RemoveHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
                AddHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
                spr_ListVsBar.Visible = True
                Exit For
            End If
        Next
    End Sub

    Private Sub Spr_JigyosyoList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The handler detaches itself while it moves and shows the bar, so Show does not re-enter
        ' it, and it is attached again at the end.
        RemoveHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged

        If Not spr_ListVsBar.Visible Then
            Dim iOffset As Integer = 2
            ' Keeps the bar visible, placed against the grid's right edge with a 1-pixel inset and
            ' 2 pixels shorter than the client area.
            spr_ListVsBar.Location = New System.Drawing.Point(Me.spr_List.ClientRectangle.Width - spr_ListVsBar.Width - 1, 1)
            spr_ListVsBar.Size = New System.Drawing.Size(spr_ListVsBar.Width, Me.spr_List.ClientRectangle.Height - iOffset)
            spr_ListVsBar.Show()
        End If

        AddHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
    End Sub

    Private Sub spr_List_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_List.CellClick
        ' Clicks on the column header have row index -1 and are ignored. Any other click selects
        ' the row's first cell.
        If e.RowIndex <> -1 Then
            Me.spr_List.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

#End Region


    Private Sub SetComboBoxBackColor(ByVal color As System.Drawing.Color, ByVal ComboBox As CustomControl.CustomComboBox)
        ' A disabled combo always gets SystemColors.Control, whatever colour is passed in.
        If ComboBox.Enabled Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub icmb_HokensyaNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_HokensyaNo.KeyDown
        ' Delete clears the selection to -1, which the refine handler then treats as no insurer
        ' filter.
        If e.KeyCode = Keys.Delete Then
            icmb_HokensyaNo.SelectedIndex = -1
        End If
    End Sub
    Private Sub icmb_KaigoCondition_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KaigoCondition.KeyDown
        ' Delete sets the index to -1, which refine stores as an empty care-level criterion.
        If e.KeyCode = Keys.Delete Then
            icmb_KaigoCondition.SelectedIndex = -1
        End If
    End Sub

    Public Delegate Sub ClickReturnEventHandler()
End Class
End Namespace
