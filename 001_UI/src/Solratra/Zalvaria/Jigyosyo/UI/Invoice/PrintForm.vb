' Lets the user pick one of an insured person's invoice creation records for a service month, and
' then either hands the choice back to the caller or prints the invoice reports. The caller sets
' the mode, creation user, style number and service month through the setters before the form
' loads; the load handler uses them to fetch the record list and set up the radio buttons and
' grid. In selection mode, closing the form leaves the chosen record and a page code in fields
' that the caller reads with GetCreationInfo and GetPage. In print mode, the page-count functions
' size each report, the report printers write their files, and PrintFileUnite merges and prints
' them.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Print
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class PrintForm

#Region "　フィールド"

    ''' <summary>起動モード</summary>
    Dim mode As Boolean

    ''' <summary>
    ''' Stays False until Load has finished. Setting Checked on a radio button inside Load raises
    ''' CheckedChanged, and this flag makes both handlers return early so they do not rebuild the
    ''' grid or labels a second time.
    ''' </summary>
    Dim eventflg As Boolean = False

    ''' <summary>請求ファイル作成ユーザ</summary>
    Dim cu As CreationUser = Nothing

    ''' <summary>作成情報</summary>
    Dim selectedInfo As CreationInfo = Nothing

    ''' <summary>様式番号</summary>
    Dim styleNo As String = ""

    ''' <summary>サービス提供年月</summary>
    Dim serviceYmm As String = ""

    ''' <summary>作成情報リスト</summary>
    Dim infoList As System.Collections.IList = Nothing

    ''' <summary>印刷場合</summary>
    Dim modePrint As String = "印刷"

    ''' <summary>選択場合</summary>
    Dim modeSelect As String = "選択"

    ''' <summary>明細のデフォルト件数_基本情報</summary>
    Private Const BASICDETAILCNT As Integer = 14
    ''' <summary>
    ''' Residence-move rows that fit on the base sheet; GetDetailPage subtracts this before dividing
    ''' by DETAILCNTJUSYO per extra page.
    ''' </summary>
    Private Const BASICDETAILCNTJUSYO As Integer = 5

    ''' <summary>明細のデフォルト件数_給付サービス</summary>
    Private Const DETAILCNT As Integer = 26
    ''' <summary>
    ''' Residence-move rows per extra page in GetDetailPage.
    ''' </summary>
    Private Const DETAILCNTJUSYO As Integer = 9

    ''' <summary>明細のデフォルト件数_給付サービス</summary>
    Private Const BASICSPECIFICCNT As Integer = 6
    ''' <summary>明細のデフォルト件数_特定部分</summary>
    Private Const SSPECIFICCNT As Integer = 20

    ''' <summary>
    ''' Page code returned to the caller: 1 after the open button, 2 after the reference-labelled
    ''' select button, otherwise left at its default of 0 (for example on cancel or in print mode).
    ''' </summary>
    Dim pm As Integer

#End Region

#Region "　アクセッサー"

    ''' <summary>
    ''' モードの取得
    ''' </summary>
    ''' <returns>モード</returns>
    Public Function GetMode() As Boolean
        Return mode
    End Function

    ''' <summary>
    ''' ファイル作成ユーザの取得
    ''' </summary>
    ''' <returns>ファイル作成ユーザ</returns>
    Public Function GetCreationUser() As CreationUser
        Return cu
    End Function

    ''' <summary>
    ''' 作成情報の取得
    ''' </summary>
    ''' <returns>作成情報</returns>
    Public Function GetCreationInfo() As CreationInfo
        Return selectedInfo
    End Function

    ''' <summary>
    ''' ページを取得
    ''' </summary>
    ''' <returns>ページ</returns>
    Public Function GetPage() As Integer
        Return pm
    End Function

    ''' <summary>
    ''' モードを設定
    ''' </summary>
    ''' <param name="mode">モード</param>
    Public Sub SetMode(ByVal mode As Boolean)
        Me.mode = mode
    End Sub

    ''' <summary>
    ''' ファイル作成ユーザを設定
    ''' </summary>
    ''' <param name="creationUser">ファイル作成ユーザ</param>
    Public Sub SetCreationUser(ByVal creationUser As CreationUser)
        cu = creationUser
    End Sub

    ''' <summary>
    ''' 様式番号を設定
    ''' </summary>
    ''' <param name="styleNo">様式番号</param>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    ''' <summary>
    ''' 作成請求年月を設定
    ''' </summary>
    ''' <param name="serviceYmm">作成請求年月</param>
    Public Sub SetServiceYmm(ByVal serviceYmm As String)
        Me.serviceYmm = serviceYmm
    End Sub

    ''' <summary>
    ''' Writes the same field that the click handlers assign directly, so the value is identical
    ''' either way.
    ''' </summary>
    Public Sub SetPage(ByVal page As Integer)
        pm = page
    End Sub

#End Region

#Region "　イベント"

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント発生情報</param>
    Private Sub PrintForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '請求ファイルコントローラ
        Dim iCtl As InvoiceController

        'ユーザ情報
        Dim u As New Business.Ledger.MUser.TO.User

        'スプレッドの初期化
        spr_SeikyuNengetsu_Sheet1.RowCount = 0

        '保険者番号
        u.SetInsuranceNo(cu.GetInsuranceNo())
        '被保険者番号
        u.SetInsuredNo(cu.GetInsuredNo)
        '被保険者名
        u.SetName(cu.GetName)

        ' Depends on cu, serviceYmm and styleNo having been set before the form is shown; cu is
        ' dereferenced here with no null check.
        lbl_Nengetsu.Text = DateUtil.ToJapaneseMonth(serviceYmm)
        lbl_HHNum.Text = u.GetInsuredNo
        lbl_Name.Text = u.GetName()

        ' True means selection mode and False means print mode; this choice drives the title here
        ' and the button labels in changeDisplay.
        If (mode) Then
            Me.Text = modeSelect
            grp_Taisyo.Text = modeSelect
        Else
            Me.Text = modePrint
            grp_Taisyo.Text = modePrint
        End If

        '請求ファイルコントローラの生成
        iCtl = New InvoiceController

        'モデルリストの取得
        infoList = iCtl.GetCreationInfoList(u, styleNo, serviceYmm)

        ' The grid is filled only when already-transmitted data exists, because the
        ' created-but-unsent option never shows grid rows.
        If cu.GetTransmittedData Then

            'リストの表示
            ShowList()

        End If

        ' When both kinds of data exist, the created option starts checked and the grid that
        ' ShowList just filled is emptied again; it is refilled only when the user switches to the
        ' sent option. If neither flag is set, no branch runs and the radio buttons keep their
        ' designer state.
        If cu.GetUntransmissionData And cu.GetTransmittedData Then

            '未送信データがある場合、「明細書作成済」ラジオボタンをセット
            '被保険者が作成済みデータも未送信データもある場合
            rdo_SakuseiZumi.Checked = True

            rdo_SakuseiZumi.Enabled = True
            rdo_OkuridasiZumi.Enabled = True

            ' This is always true here because Checked was set just above.
            If rdo_SakuseiZumi.Checked Then
                With spr_SeikyuNengetsu_Sheet1.Models.Data
                    .RowCount = 0
                End With
            End If

        ElseIf cu.GetUntransmissionData And Not cu.GetTransmittedData Then

            'スプレッドは初期の状態とする
            rdo_SakuseiZumi.Checked = True
            rdo_SakuseiZumi.Enabled = True
            rdo_OkuridasiZumi.Enabled = False

        ElseIf Not cu.GetUntransmissionData And cu.GetTransmittedData Then

            'スプレッドは初期の状態とする
            rdo_OkuridasiZumi.Checked = True
            rdo_OkuridasiZumi.Enabled = True
            rdo_SakuseiZumi.Enabled = False

        End If

        ' Runs once directly, because eventflg is still False, so the Checked assignments above
        ' did not reach the handlers that would normally call it.
        changeDisplay()

        ' From this point on, user clicks on the radio buttons are handled.
        eventflg = True

    End Sub

    ''' <summary>
    ''' 画面表示の制御
    ''' </summary>
    Private Sub changeDisplay()

        ' This local shadows the field of the same name; here the button text becomes the
        ' reference label rather than the selection label, and btn_Print_Select_Click compares
        ' against this same text.
        Dim modeSelect As String = "参照"

        Dim btnSel As String = "開く"

        ' Only the created option in selection mode shows the open button, because
        ' btn_Reference_Click picks the in-progress record and does not use the grid.
        If rdo_SakuseiZumi.Checked Then

            If (mode) Then
                btn_Open.Visible = True
                btn_Open.Text() = btnSel
                btn_Print_Select.Text = modeSelect
            Else
                btn_Open.Visible = False
                btn_Print_Select.Text = modePrint
            End If

        Else

            btn_Open.Visible = False

            If (mode) Then
                btn_Print_Select.Text = modeSelect
            Else
                btn_Print_Select.Text = modePrint
            End If

        End If

    End Sub

    ''' <summary>
    ''' 「明細書作成済」ラジオボタンチェック変更イベント
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント発生情報</param>
    Private Sub rdo_SakuseiZumi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo_SakuseiZumi.CheckedChanged

        ' Returns early while Load is running, and also for the event raised on the button that is
        ' being unchecked, so the work runs once for each switch.
        If Not eventflg Then Exit Sub
        If Not rdo_SakuseiZumi.Checked Then Exit Sub

        'スプレッドの初期化
        With spr_SeikyuNengetsu_Sheet1.Models.Data
            ' The created option works without the grid, so its rows are cleared.
            spr_SeikyuNengetsu_Sheet1.RowCount = 0
        End With

        changeDisplay()

    End Sub


    ''' <summary>
    ''' 「送付ファイル作成済」ラジオボタンチェック変更イベント
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント発生情報</param>
    Private Sub rdo_OkuridasiZumi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo_OkuridasiZumi.CheckedChanged

        If Not eventflg Then Exit Sub
        If Not rdo_OkuridasiZumi.Checked Then Exit Sub

        ' Rebuilds the grid from infoList, which was fetched once in Load; the controller is not
        ' queried again.
        spr_SeikyuNengetsu.Enabled = True

        'リストの表示
        ShowList()

        changeDisplay()

    End Sub

    ''' <summary>
    ''' リストの表示
    ''' </summary>
    Private Sub ShowList()

        'モデル
        Dim spr_Model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_SeikyuNengetsu_Sheet1.Models.Data
        'スプレッドの初期化
        spr_Model.RowCount = 0

        ' dispCount is the next grid row to write. It differs from listCount because skipped
        ' entries take no row.
        Dim dispCount As Integer = 0
        Dim listCount As Integer = 0

        For listCount = 0 To infoList.Count - 1

            Dim info As CreationInfo = CType(infoList.Item(listCount), CreationInfo)

            ' Entries whose claim month is the string 999999 are left out of the grid. The click
            ' handlers look up that same value directly in infoList instead.
            If Not info.GetClaimYmm.Equals("999999") Then
                spr_Model.RowCount += 1
                spr_Model.SetValue(dispCount, 0, DateUtil.ToJapaneseMonth(info.GetClaimYmm))
                spr_Model.SetValue(dispCount, 1, info.GetAmountBilled)
                ' Column 2 holds the CreationInfo object itself, which btn_Print_Select_Click
                ' reads back from the active row to get the selection.
                spr_Model.SetValue(dispCount, 2, info)

                dispCount += 1

            End If

        Next

        ' Makes the first row active and selects its two visible cells, so pressing the select
        ' button right away uses the first listed month.
        If Not spr_Model.RowCount <= 0 Then

            'フォーカスセット
            spr_SeikyuNengetsu_Sheet1.ActiveRowIndex = 0

            '選択状態にする
            spr_SeikyuNengetsu_Sheet1.AddSelection(0, 0, 1, 2)

        End If

    End Sub

    ''' <summary>
    ''' Sets selectedInfo from the current radio choice, then either closes so the caller can read
    ''' it (selection mode) or prints and closes (print mode). The grid double-click handler also
    ''' calls this.
    ''' </summary>
    Public Sub btn_Print_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print_Select.Click

        Dim modeSelect As String = "参照"    '参照

        ' For the created option, the first infoList entry with claim month 999999 is taken. If
        ' there is no such entry, selectedInfo keeps its previous value, which is Nothing on first
        ' use.
        If rdo_SakuseiZumi.Checked Then

            '作成中の情報を取得
            For dispCount As Integer = 0 To infoList.Count - 1

                Dim info As CreationInfo = CType(infoList.Item(dispCount), CreationInfo)
                If info.GetClaimYmm.Equals("999999") Then
                    selectedInfo = info
                    ' The page code is set to 2 only when the button carries the reference label
                    ' from changeDisplay, which happens only in selection mode.
                    If btn_Print_Select.Text = modeSelect Then
                        pm = 2
                        SetPage(pm)
                    End If
                    Exit For
                End If
            Next

        Else

            'スプレッドの選択行を取得
            selectedInfo = CType(spr_SeikyuNengetsu_Sheet1.Cells(spr_SeikyuNengetsu_Sheet1.ActiveRowIndex, 2).Value, CreationInfo)
            If btn_Print_Select.Text = modeSelect Then
                pm = 2
                SetPage(pm)
            End If

        End If

        ' Selection mode does nothing more here; the caller reads selectedInfo and pm after the
        ' form closes.
        If (mode) Then

        Else

            '明細書作成・再印刷
            Dim invoiceCtl As InvoiceController = New InvoiceController
            '被保険者
            Dim insuredUser As User
            ' The style list holds exactly one style, built for the selected record and the
            ' insured user looked up again from cu's numbers. Every page counter and printer below
            ' iterates over this list.
            Dim styles As IList = New ArrayList
            insuredUser = invoiceCtl.GetUser(cu.GetInsuredNo(), cu.GetInsuranceNo())
            styles.Add(invoiceCtl.GetStyle(selectedInfo, insuredUser))

            ' All report output is merged into this one file, which is then printed at the end.
            Dim reportXcpPart As String = Application.StartupPath & "\Report\Riyousyasentaku.xml"

            ' CInt needs serviceYmm to be a numeric year-month string such as 201204. Only style
            ' 09 from that month onward uses the RecuperationSyotei template and counter; every
            ' other case uses Recuperation.
            If CInt(serviceYmm) >= 201204 And styleNo = "09" Then
                Dim reportXml As String = Nothing
                reportXml = Application.StartupPath & "\Report\Basic2.xml|" & _
                            Application.StartupPath & "\Report\Detail.xml|" & _
                            Application.StartupPath & "\Report\Specific.xml|" & _
                            Application.StartupPath & "\Report\RecuperationSyotei.xml"
                Dim reportcsv As String = Nothing

                Dim detailpage As Integer = GetDetailPage(styles)
                Dim specificpage As Integer = GetSpecificPage(styles)
                Dim recuprationsyoteipage As Integer = GetRecuprationSyoteiPage(styles)

                ' Total pages is one more than the three counts combined. For example, detail 1 +
                ' specific 1 + syotei 3 gives 6. Each printer receives this same total.
                Dim printpage As Integer = detailpage + specificpage + recuprationsyoteipage + 1

                Dim printer_basic As New BasicReportPrint(Me)
                printer_basic.Print2(printpage, styles)
                Dim printer_detail As New DetailReportPrint()
                printer_detail.Print(printpage, styles)
                Dim printer_specific As New SpecificReportPrint()
                printer_specific.Print(printpage, styles)
                Dim printer_recuperationsyotei As New RecuperationSyoteiReportPrint(Me)
                printer_recuperationsyotei.Print(printpage, styles)

                ' The CSV list is built only from files that exist after the printers run, joined
                ' with a vertical bar in the same order as reportXml. reportcsv starts as Nothing,
                ' which the += concatenation treats as empty text.
                If System.IO.File.Exists(Application.StartupPath & "\Report\Basic2.csv") Then
                    reportcsv += Application.StartupPath & "\Report\Basic2.csv"
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Report\Detail.csv") Then
                    reportcsv += "|" & Application.StartupPath & "\Report\Detail.csv"
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Report\Specific.csv") Then
                    reportcsv += "|" & Application.StartupPath & "\Report\Specific.csv"
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Report\RecuperationSyotei.csv") Then
                    reportcsv += "|" & Application.StartupPath & "\Report\RecuperationSyotei.csv"
                End If
                PrintFileUnite.ReportCapsule(reportcsv, _
                                      reportXml, _
                                      reportXcpPart)
            Else
                Dim reportXml As String = Nothing
                reportXml = Application.StartupPath & "\Report\Basic2.xml|" & _
                            Application.StartupPath & "\Report\Detail.xml|" & _
                            Application.StartupPath & "\Report\Specific.xml|" & _
                            Application.StartupPath & "\Report\Recuperation.xml"
                Dim reportcsv As String = Nothing

                Dim detailpage As Integer = GetDetailPage(styles)
                Dim specificpage As Integer = GetSpecificPage(styles)
                Dim recuprationpage As Integer = GetRecuprationPage(styles)

                ' Same total as the other branch, but it uses the Recuperation page count; for
                ' example 2 + 0 + 1 + 1 gives 4.
                Dim printpage As Integer = detailpage + specificpage + recuprationpage + 1

                Dim printer_basic As New BasicReportPrint(Me)
                printer_basic.Print2(printpage, styles)
                Dim printer_detail As New DetailReportPrint()
                printer_detail.Print(printpage, styles)
                Dim printer_specific As New SpecificReportPrint()
                printer_specific.Print(printpage, styles)
                Dim printer_recuperation As New RecuperationReportPrint(Me)
                printer_recuperation.Print(printpage, styles)

                If System.IO.File.Exists(Application.StartupPath & "\Report\Basic2.csv") Then
                    reportcsv += Application.StartupPath & "\Report\Basic2.csv"
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Report\Detail.csv") Then
                    reportcsv += "|" & Application.StartupPath & "\Report\Detail.csv"
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Report\Specific.csv") Then
                    reportcsv += "|" & Application.StartupPath & "\Report\Specific.csv"
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Report\Recuperation.csv") Then
                    reportcsv += "|" & Application.StartupPath & "\Report\Recuperation.csv"
                End If
                PrintFileUnite.ReportCapsule(reportcsv, _
                                      reportXml, _
                                      reportXcpPart)
            End If

            ' Prints the merged file that either branch produced.
            PrintFileUnite.DoReportPrintXcp(reportXcpPart, 1, "1")

        End If


        ' The form closes in both modes, so any caller waiting on it resumes and can read the
        ' accessors.
        Me.Close()

    End Sub

    ''' <summary>
    ''' 参照ボタン押下イベント
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント発生情報</param>
    Private Sub btn_Reference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Open.Click

        '作成中の情報を取得
        For dispCount As Integer = 0 To infoList.Count - 1

            ' Same lookup as the created branch of btn_Print_Select_Click: the first entry with
            ' claim month 999999 becomes the selection, and if none is found the previous value is
            ' kept.
            Dim info As CreationInfo = CType(infoList.Item(dispCount), CreationInfo)

            If info.GetClaimYmm.Equals("999999") Then
                selectedInfo = info
                Exit For
            End If

        Next

        ' Page code 1 tells the caller that the open button was used, as opposed to 2 from the
        ' reference button.
        pm = 1
        SetPage(pm)

        Me.Close()


    End Sub


    ''' <summary>
    ''' 「キャンセル」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント発生情報</param>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' スプレッドセルダブルクリックイベント
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント発生情報</param>
    Private Sub spr_SeikyuNengetsu_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_SeikyuNengetsu.CellDoubleClick

        'ヘッダーエリアがダブルクリックされた場合は処理を終える
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' Reuses the select button's logic. The active row has already moved to the double-clicked
        ' row, so the grid branch reads that row's CreationInfo.
        btn_Print_Select_Click(sender, e)


        ' Marks the double-click as handled so the grid does not also run its own default action
        ' on the cell.
        e.Cancel = True

        Return

    End Sub

    ''' <summary>
    ''' 特定疾病情報の印刷数計算
    ''' </summary>
    ''' <param name="styleInvoices">様式請求書List</param>
    ''' <returns>印刷数</returns>
    Public Function GetSpecificPage(ByVal styleInvoices As System.Collections.IList) As Integer
        ' Starts at 1 and is reset to 1 for each invoice whose list is not empty.
        Dim specificNum As Integer = 1 '特定疾病明細数
        Dim specificPageCnt As Integer = 0 '特定疾病明細印刷数　
        Dim optStyleInvoice As OptionStyleInvoice = Nothing
        Dim specificConsulatationList As IList = Nothing
        Dim beforeWoundName As String = String.Empty
        Dim specificDetail As SpecificConsultation = Nothing

        Try
            For Each styleInvoice As IStyleInvoice In styleInvoices
                '様式請求の編集,取得
                Try
                    optStyleInvoice = CType(styleInvoice, OptionStyleInvoice)

                    '特定疾病情報リストの初期化
                    specificConsulatationList = New ArrayList

                    '特定疾病リストがない場合
                    If optStyleInvoice.GetSpecificConsultationList Is Nothing Then
                        ' A single invoice with no list, or any exception during the loop, makes
                        ' the whole result 0, discarding pages already counted for earlier
                        ' invoices.
                        Return 0
                    End If

                    '特定疾病明細が設定されている場合
                    If Not optStyleInvoice.GetSpecificConsultationList.Count = 0 Then
                        '特定疾病情報リストに設定
                        specificConsulatationList = optStyleInvoice.GetSpecificConsultationList

                        '特定疾病情報件数がセットされている
                        '傷病名数のカウント
                        beforeWoundName = String.Empty

                        For specificCnt As Integer = 0 To specificConsulatationList.Count - 1

                            specificDetail = CType(specificConsulatationList.Item(specificCnt), SpecificConsultation)

                            '先頭
                            If specificCnt = 0 Then
                                beforeWoundName = specificDetail.GetWoundName
                                specificNum = 1
                            End If

                            '名称の切り替わり判定
                            If Not specificCnt = 0 And Not beforeWoundName.Equals(specificDetail.GetWoundName) And Not specificDetail.GetWoundName.Equals(String.Empty) Then
                                specificNum = specificNum + 1
                                beforeWoundName = specificDetail.GetWoundName
                            End If

                        Next


                        'カウント数より印刷数を算出
                        '傷病数より明細書数を算出
                        If (specificNum Mod 4 = 0) Then
                            specificPageCnt = specificPageCnt + (specificNum \ 4)
                        Else
                            specificPageCnt = specificPageCnt + (specificNum \ 4 + 1)
                        End If

                    End If

                Catch ex As Exception
                    Return 0

                End Try

            Next

        Finally

        End Try

        Return specificPageCnt

    End Function

    ''' <summary>
    ''' 印刷数計算(請求書、明細書2の計算)
    ''' </summary>
    ''' <returns>印刷数</returns>
    Public Function GetDetailPage(ByVal styleInvoiceList As IList) As Integer
        ' Each list's row count, minus what fits on the base sheet. The result is negative when
        ' everything fits.
        Dim printLine1 As Integer
        Dim printLine2 As Integer
        Dim printLine3 As Integer
        Dim kumitateLine As Integer = 0
        Dim kumitateSpecificCnt As Integer = 0
        Dim totalLine As Integer = 0

        Dim basic As BasicInfo = Nothing

        Dim rPrintDetailList As IList = Nothing
        Dim rResidenceDetailList As IList = Nothing

        Dim optStyleInvoice As OptionStyleInvoice = Nothing
        Dim tSpecificDetailList As IList = New ArrayList

        Dim styleInvoice As IStyleInvoice = Nothing

        Try
            For Each styleInvoice In styleInvoiceList
                '基本情報
                '請求書(明細)、明細書２(詳細)の編集,取得
                basic = styleInvoice.GetBasicInfo()
                rPrintDetailList = styleInvoice.GetPrintDetailInfoList()
                rResidenceDetailList = styleInvoice.GetResidenceDetailInfoList

                Try
                    ' If the cast throws, tSpecificDetailList keeps the list from the previous
                    ' invoice, or the initial empty ArrayList on the first pass.
                    optStyleInvoice = CType(styleInvoice, OptionStyleInvoice)

                    '施術情報（特定部分）の編集、取得
                    tSpecificDetailList = optStyleInvoice.GetImprisonedPersonDetailList

                Catch ex As Exception

                End Try


                '必要行数の計算
                printLine1 = rPrintDetailList.Count - BASICDETAILCNT      '明細のリスト
                printLine2 = tSpecificDetailList.Count - BASICSPECIFICCNT '特定部分
                printLine3 = rResidenceDetailList.Count - BASICDETAILCNTJUSYO '居住場所移転リスト

                '組み立て行数に加算する
                If printLine1 > 0 Or printLine2 > 0 Or printLine3 > 0 Then
                    '明細の印刷数を計算する
                    If printLine1 Mod DETAILCNT = 0 Then
                        ' The integer / produces a Double that converts back exactly here, since
                        ' Mod is 0. For example, 40 detail rows give 40-14 = 26, and 26/26 = 1
                        ' page; 41 rows give 27\26+1 = 2.
                        kumitateLine = printLine1 / DETAILCNT
                    Else
                        kumitateLine = printLine1 \ DETAILCNT + 1
                    End If

                    '特定部分の印刷数を計算する
                    If printLine2 Mod SSPECIFICCNT = 0 Then
                        kumitateSpecificCnt = printLine2 / SSPECIFICCNT
                    Else
                        kumitateSpecificCnt = printLine2 \ SSPECIFICCNT + 1
                    End If

                    '居住場所移転
                    If printLine3 Mod DETAILCNTJUSYO = 0 Then
                        printLine3 = printLine3 / DETAILCNTJUSYO
                    Else
                        ' A negative remainder still rounds up to 1 here, because \ truncates
                        ' toward zero. For example, 3 residence rows give 3-5 = -2 and -2\9+1 = 1,
                        ' so a list that does not overflow can still report one page when another
                        ' list overflows.
                        printLine3 = printLine3 \ DETAILCNTJUSYO + 1
                    End If

                    totalLine = totalLine + getMax(kumitateLine, kumitateSpecificCnt, printLine3)
                End If


            Next

        Finally

        End Try

        Return totalLine

    End Function
    ''' <summary>
    ''' 緊急時療養明細の印刷数計算
    ''' </summary>
    ''' <param name="styleInvoices">様式請求書List</param>
    ''' <returns>印刷数</returns>
    Public Function GetRecuprationPage(ByVal styleInvoices As System.Collections.IList) As Integer
        ' Holds the page count for a single invoice; totalemergencyPage sums these over all
        ' invoices.
        Dim emergencyPage As Integer = 0
        Dim totalemergencyPage As Integer = 0

        For Each styleInvoice As IStyleInvoice In styleInvoices
            Try
                Dim optStyleInvoice As OptionStyleInvoice = CType(styleInvoice, OptionStyleInvoice)

                Dim emergencyDetailList As IList = optStyleInvoice.GetRecuperationEmergencyDetailList
                ' As in GetSpecificPage, a missing list on any invoice, or any exception, makes
                ' the whole result 0.
                If emergencyDetailList Is Nothing Then
                    Return 0
                Else
                    ' Four rows per page, rounded up: 9 rows give 9\4+1 = 3 pages, 8 rows give 2,
                    ' and an empty list gives 0.
                    If emergencyDetailList.Count Mod 4 = 0 Then
                        emergencyPage = emergencyDetailList.Count / 4
                    Else
                        emergencyPage = (emergencyDetailList.Count) \ 4 + 1
                    End If

                    totalemergencyPage = totalemergencyPage + emergencyPage
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return totalemergencyPage

    End Function


    ''' <summary>
    ''' 緊急時療養(所定)明細の印刷数計算
    ''' </summary>
    ''' <param name="styleInvoices">様式請求書List</param>
    ''' <returns>印刷数</returns>
    Public Function GetRecuprationSyoteiPage(ByVal styleInvoices As System.Collections.IList) As Integer
        Dim emergencySyoteiPage As Integer = 0
        Dim totalemergencySyoteiPage As Integer = 0

        For Each styleInvoice As IStyleInvoice In styleInvoices
            Try
                Dim optStyleInvoice As OptionStyleInvoice = CType(styleInvoice, OptionStyleInvoice)

                Dim emergencySyoteiDetailList As IList = optStyleInvoice.GetRecuperationEmergencySyoteiDetailList
                If emergencySyoteiDetailList Is Nothing Then
                    Return 0
                Else
                    ' Three rows per page, rounded up: 7 rows give 7\3+1 = 3 pages, 6 rows give 2,
                    ' and an empty list gives 0. A missing list on any invoice, or any exception,
                    ' returns 0 overall.
                    If emergencySyoteiDetailList.Count Mod 3 = 0 Then
                        emergencySyoteiPage = emergencySyoteiDetailList.Count / 3
                    Else
                        emergencySyoteiPage = (emergencySyoteiDetailList.Count) \ 3 + 1
                    End If

                    totalemergencySyoteiPage = totalemergencySyoteiPage + emergencySyoteiPage
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return totalemergencySyoteiPage

    End Function

    ''' <summary>
    ''' Returns the largest argument. At least one value must be passed, because scores(0) is read
    ''' before the loop; for example getMax(1, 2, 1) returns 2.
    ''' </summary>
    Public Function getMax(ByVal ParamArray scores() As Integer) As Integer
        Dim maxValue As Integer = scores(0)
        For i As Integer = 1 To UBound(scores)
            If maxValue < scores(i) Then maxValue = scores(i)
        Next i
        Return maxValue
    End Function


#End Region

End Class
End Namespace
