' Builds an OfficeService transfer object from the office service entry form and manages the
' form's other state: clearing inputs, switching to read-only reference mode, colouring the
' service label, and opening the area notice page and the base-cost dialog. The base-cost button
' handler and AssembleOfficeService share officeKijyunhiyougakuFlag and officeService. The handler
' sets officeService and lowers the flag after the dialog closes, and the next assembly then reads
' the cost from officeService before raising the flag again. The grid spr_ServiceList keeps each
' row's OfficeService in cell 17, which the style-list, reference-mode and style-key methods all
' read.
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Imports Business.Ledger.MOffice.TO

Namespace UI.Ledger
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    '2010099 Add St 
    '2010099 ADD End

    ''' <summary>
    ''' 画面内容を調べて、OfficeService型のTOを返すメソッド
    ''' </summary>
    ''' <returns>OfficeService</returns>
    ''' <remarks></remarks>
    Private Function AssembleOfficeService() As OfficeService

        ' The service kind object is read from the combo's SubItems at the selected index, so a
        ' service kind must be selected before this method is called.
        Dim selectedServiceKind As ServiceKind = DirectCast(Me.icmb_ServiceKind.SubItems(Me.icmb_ServiceKind.SelectedIndex), ServiceKind)
        Dim serviceKindCode As String = selectedServiceKind.GetServiceKindCode()
        Dim startMonth As String = Util.DateUtil.ToDominicalMonth(Me.idt_StartNengetsu.JapaneseDate)
        Dim endMonth As String = Util.DateUtil.ToDominicalMonth(Me.idt_EndNengetsu.JapaneseDate)

        ' The service type, kind code and start month are fixed through the constructor. The
        ' comparison with officeServices further down uses exactly these three values to decide
        ' whether the entry matches the loaded record.
        Dim assembledService As OfficeService = New OfficeService(GetSelectedServiceType(), selectedServiceKind.GetServiceKindCode(), startMonth)
        assembledService.SetEndMonth(endMonth)
        ' An empty discount box passes Nothing, and any other text passes the numeric control's
        ' Value. IIf evaluates both of its branches, so Value is read in either case.
        assembledService.SetDiscountRate(IIf(Me.inm_Waribiki.Text = "", Nothing, Me.inm_Waribiki.Value))
        ' Area settings are written only when the service kind's area unit price type is "1". For
        ' any other type, the area type and statuses keep whatever the OfficeService constructor
        ' gave them.
        If selectedServiceKind.GetAreaUnitPriceType() = "1" Then
            ' Area item "7" is not stored as is: it becomes area type "5", with area and scale
            ' status both "2". Any other item is stored unchanged with both statuses "0"; for
            ' example, an item whose sub-item is "3" gives area type "3" and statuses "0"/"0".
            If DirectCast(Me.icmb_ChiikiKubun.SubItems(Me.icmb_ChiikiKubun.SelectedIndex), String).Equals("7") Then
                assembledService.SetAreaType("5")
                assembledService.SetAreaStatus("2")
                assembledService.SetScaleStatus("2")
            Else
                assembledService.SetAreaType(DirectCast(Me.icmb_ChiikiKubun.SubItems(Me.icmb_ChiikiKubun.SelectedIndex), String))
                assembledService.SetAreaStatus("0")
                assembledService.SetScaleStatus("0")
            End If
        End If

        ' Each optional combo below is applied only when an item is selected. A combo cleared to
        ' SelectedIndex -1 by ClearData therefore leaves that property unset on the assembled
        ' service.
        If Me.icmb_TokuteiJigyousyo.SelectedItem IsNot Nothing Then
            assembledService.SetTokuteiJigyousyo(DirectCast(Me.icmb_TokuteiJigyousyo.SubItems(Me.icmb_TokuteiJigyousyo.SelectedIndex), String))
        End If

        '処遇改善はコンボの最下位にある「なし」という項目を空文字で設定する。
        If Me.icmb_Syogukaizen.SelectedItem IsNot Nothing Then
            ' A three-character code carries two values: its first character goes to Syogukaizen
            ' and the remaining two go to RiyouTeiinKbn. For example, "123" gives Syogukaizen "1"
            ' and RiyouTeiinKbn "23"; codes of any other length are stored whole as Syogukaizen.
            If DirectCast(Me.icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex), String).Length = 3 Then
                assembledService.SetRiyouTeiinKbn(DirectCast(Me.icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex), String).Substring(1))
                assembledService.SetSyogukaizen(DirectCast(Me.icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex), String).Substring(0, 1))
            Else
                assembledService.SetSyogukaizen(DirectCast(Me.icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex), String))
            End If
        End If
        '特定処遇改善加算項目設定
        If Me.icmb_Tokuteisyogukaizen.SelectedItem IsNot Nothing Then
            assembledService.SetTokuteiSyogukaizen(DirectCast(Me.icmb_Tokuteisyogukaizen.SubItems(Me.icmb_Tokuteisyogukaizen.SelectedIndex), String))
        End If

        '2024改定 ベースアップ支援加算項目設定
        If Me.icmb_BaseupSien.SelectedItem IsNot Nothing Then
            assembledService.SetBaseupSien(DirectCast(Me.icmb_BaseupSien.SubItems(Me.icmb_BaseupSien.SelectedIndex), String))
        End If

        ' The social welfare reduction is true only when the "Ari" radio button is checked.
        ' ClearData resets the group to the "Nasi" button.
        assembledService.SetSocialWelfareReduction(Me.rdo_SyahukuAri.Checked)

        ' Only service kinds that allow a food and residence cost get one; for every other kind,
        ' SetFoodResidentCost is not called at all.
        If selectedServiceKind.CanSetFoodResidentCost() Then
            '食費居住費ベース月額を利用するサービスの場合

            Me.foodResidentBaseCost = New OfficeServiceFoodResidentBaseCost()
            '基準費用額フラグがTrue(初回  or 設定済)の場合
            If Me.officeKijyunhiyougakuFlag Then
                ' The flag is True unless the base-cost dialog has been opened since the last
                ' assembly or clear. With the flag True, a new entry (Normal state) gets default
                ' data for the selected kind. An entry matching officeServices on kind, kind code
                ' and start month reuses that record, and anything else falls back to the
                ' defaults.
                If Me.state = EdittingState.Normal Then
                    '新規登録の場合は、基準費用額ボタンをクリックしないで
                    '編集ボタンを押して更新した時点で既存のデータ(DBに登録されているデータ)が
                    'あるかないかをチェックし（存在しない場合のみ）
                    'デフォルト設定する。
                    Call SetSyokuhiKyojuhiRealDefaultData(selectedServiceKind)
                ElseIf officeServices IsNot Nothing AndAlso assembledService.GetServiceKind.Equals(officeServices.GetServiceKind) AndAlso assembledService.GetServiceKindCode.Equals(officeServices.GetServiceKindCode) AndAlso assembledService.GetStartMonth.Equals(officeServices.GetStartMonth) Then
                    '登録・更新時に既存のサービス開始年月をキーにして該当データが取得できている場合(上記で新規データのキー同一判定を実施しているため、既存データに存在しているか否かの判定のみとなる)
                    '設定済のため再設定する。
                    Call SetSyokuhiKyojuhiRealData(officeServices)
                Else
                    '新規レコードでも設定済データに基準費用額の設定無しの場合には、デフォルトに戻す
                    Call SetSyokuhiKyojuhiRealDefaultData(selectedServiceKind)
                End If
            Else
                ' With the flag False, the dialog was last shown for Me.officeService, which the
                ' base-cost button handler set, so that object is the source here.
                Call SetSyokuhiKyojuhiRealData(Me.officeService)
            End If
            ' foodResidentBaseCost is created anew at the start of this branch, before the setters
            ' above run, so each assembly starts from a fresh cost object.
            assembledService.SetFoodResidentCost(Me.foodResidentBaseCost)
        End If
        '前処理を完了するため初期化
        officeKijyunhiyougakuFlag = True
        ' By this point the flag has been raised again, so a later assembly that does not reopen
        ' the dialog goes back to the default-or-existing lookup.
        Return assembledService

    End Function

    ''' <summary>
    ''' Maps the service type combo's code to a ServiceType: "1", "2" and "3" map to the same
    ''' numbers, "4" maps to 6, and any other code or no selection gives 0. For example, a selected
    ''' CodeName with code "4" returns ServiceType 6.
    ''' </summary>
    Private Function GetSelectedServiceType() As ServiceType
        Dim selectedType As ServiceType

        If Me.icmb_ServiceType.SelectedItem Is Nothing Then
            selectedType = 0
        Else
            Dim strServiceType As String
            strServiceType = DirectCast(Me.icmb_ServiceType.SubItems(Me.icmb_ServiceType.SelectedIndex), CodeName).GetCode()
            Select Case strServiceType
                Case "1"
                    selectedType = 1
                Case "2"
                    selectedType = 2
                Case "3"
                    selectedType = 3
                Case "4"
                    selectedType = 6
                Case Else
                    selectedType = 0
            End Select

        End If

        Return selectedType

    End Function


    ''' <summary>
    ''' Applies the given colour to the two date pickers' combo colour and to the discount box's
    ''' background. Each of the seven combo boxes is passed Color.White.
    ''' </summary>
    Private Sub SetAllControlBackColor(ByVal color As Color)
        Me.idt_StartNengetsu.ComboColor = color
        Me.idt_EndNengetsu.ComboColor = color
        Me.inm_Waribiki.BackColor = color
        Call SetComboBoxBackColor(Color.White, Me.icmb_ServiceType)
        Call SetComboBoxBackColor(Color.White, Me.icmb_ServiceKind)
        Call SetComboBoxBackColor(Color.White, Me.icmb_ChiikiKubun)
        Call SetComboBoxBackColor(Color.White, Me.icmb_TokuteiJigyousyo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Syogukaizen)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Tokuteisyogukaizen)
        Call SetComboBoxBackColor(Color.White, Me.icmb_BaseupSien)
    End Sub

    ''' <summary>
    ''' Resets every input to its empty state: combos to SelectedIndex -1, dates and texts to empty
    ''' strings, and the social welfare radio to "Nasi". The area label and the plain area combo are
    ''' made visible, while the question-mark labels and icmb_ChiikiKubunSougou are hidden, so the
    ''' area section returns to its default layout.
    ''' </summary>
    Friend Sub ClearData()

        Call SetAllControlBackColor(Color.White)

        ' When officeTypeCode is "6", the service type selection is kept and only the fields after
        ' it are cleared.
        If Not Me.officeTypeCode.Equals("6") Then
            Me.icmb_ServiceType.SelectedIndex = -1
        End If

        Me.idt_StartNengetsu.DominicalDate = String.Empty
        Me.idt_EndNengetsu.DominicalDate = String.Empty
        Me.icmb_ServiceKind.SelectedIndex = -1
        Me.lbl_ChiikiKubun.Visible = True
        Me.lbl_ChiikiKubun_disable_hatena.Visible = False
        Me.lbl_ChiikiKubun_able_hatena.Visible = False
        Me.icmb_ChiikiKubun.Visible = True
        Me.icmb_ChiikiKubunSougou.Visible = False
        Me.icmb_ChiikiKubun.SelectedIndex = -1
        Me.icmb_TokuteiJigyousyo.SelectedIndex = -1
        Me.icmb_Syogukaizen.SelectedIndex = -1
        Me.icmb_Tokuteisyogukaizen.SelectedIndex = -1
        Me.icmb_BaseupSien.SelectedIndex = -1
        Me.lbl_Tokuteisyogukaizen.Text = String.Empty
        Me.lbl_BaseupSien.Text = String.Empty
        Me.inm_Waribiki.Text = String.Empty
        Me.rdo_SyahukuNasi.Checked = True

        '表示文字色と背景色の切り替え
        Call SetAllControlBackColor(Color.White)

        '基準費用額フラグ初期化
        officeKijyunhiyougakuFlag = True
    End Sub

    ''' <summary>
    ''' Setting RowCount to 0 removes every row from the grid, not just the selection. The check
    ''' skips the assignment when the grid is already empty.
    ''' </summary>
    Private Sub ClearSpreadData()
        'スプレッドの行に選択されているすべての行を選択解除する
        If spr_ServiceList.RowCount > 0 Then
            spr_ServiceList.RowCount = 0
        End If

    End Sub

    Friend Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub

    ''' <summary>
    ''' Opens AreaNotice.html from the Notice folder of the application's HTML directory. GetBrowser
    ''' returns one of two things: a string containing "既定ブラウザ", in which case the file is opened
    ''' through the shell, or a comma-separated pair. In the pair, the first element is the browser
    ''' executable and the second is used as the browser name in error messages.
    ''' </summary>
    Private Sub btn_ChiikiList_Click(sender As Object, e As EventArgs) Handles btn_ChiikiList.Click
        Dim f As String = (Util.Info.ApplicationInfo.GetInstance.GetHtmlDirectory) + "Notice\" + "AreaNotice.html"
        Dim p As New System.Diagnostics.Process
        Dim str As String = Util.BrowserUtil.GetBrowser
        Try
            ' Process.Start with only a file path lets the shell choose the program associated
            ' with the file. The Process object p is unused on this path but is still disposed in
            ' Finally.
            If str.Contains("既定ブラウザ") Then
                System.Diagnostics.Process.Start(f)
            Else
                ' The browser path is the text before the first comma, and the HTML file path is
                ' passed to it as the command-line argument.
                p.StartInfo.FileName = str.Split(",")(0)
                p.StartInfo.Arguments = f
                p.StartInfo.Verb = "open"
                p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                p.Start()

            End If
        Catch
            ' Any launch failure is reported through MessageBoxViewer. It shows "EK0004" with the
            ' browser name as its single parameter, or, when GetBrowser returned a string
            ' containing "EK0005" or "EK0006", that string directly.
            Dim err(0) As String

            If str.Contains("既定ブラウザ") Then
                err(0) = "既定ブラウザ"
                MessageBoxViewer.ShowDialog("EK0004", err)
            ElseIf str.Contains("EK0005") OrElse str.Contains("EK0006") Then
                MessageBoxViewer.ShowDialog(str)
            Else
                err(0) = str.Split(",")(1)
                MessageBoxViewer.ShowDialog("EK0004", err)
            End If
        Finally
            p.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the base-cost dialog. In Normal state it reuses newofficeService when its service
    ''' type, kind code and start month still match the current selections, and otherwise builds a
    ''' new OfficeService. In reference mode it uses the selected row's service instead. After the
    ''' dialog closes, the flag is set False, so the next AssembleOfficeService reads the cost from
    ''' Me.officeService.
    ''' </summary>
    Private Sub btn_Kijyunhoyiogaku_Click(sender As Object, e As EventArgs) Handles btn_Kijyunhoyiogaku.Click
        Me.LoadKitei()
        ' The dialog is created once and kept in officeKijyunhiyougakuForm, so later clicks reuse
        ' the same form object.
        If Me.officeKijyunhiyougakuForm Is Nothing Then
            Me.officeKijyunhiyougakuForm = New OfficeKijyunhiyougakuForm()
        End If

        Dim selectedServiceKind As ServiceKind

        Dim deficeKijyunootu As Boolean = False
        ' サービス種類の選択値を元に、サービス種類オブジェクトを取得する
        Dim selectedServiceType As CodeName = DirectCast(Me.icmb_ServiceType.SubItems(Me.icmb_ServiceType.SelectedIndex), CodeName)

        Dim dataController As Controller.Ledger.OfficeLedgerDataController = New Controller.Ledger.OfficeLedgerDataController()
        Dim serviceKindList As IList
        ' The start month used as the key comes from the last ServiceKind that GetServiceKinds
        ' returns for the selected kind code and type, not from the start-month picker.
        serviceKindList = dataController.GetServiceKinds(GetSelectedServiceKind.GetServiceKindCode(), GetSelectedServiceKind.GetServiceType())

        Dim startmonth As String = CType(serviceKindList.Item(serviceKindList.Count - 1), ServiceKind).GetStartMonth
        If Me.state.Equals(EdittingState.Normal) Then
            selectedServiceKind = DirectCast(Me.icmb_ServiceKind.SubItems(Me.icmb_ServiceKind.SelectedIndex), ServiceKind)
            ' deficeKijyunootu is passed to the dialog and is True only in Normal state; in
            ' reference mode it is False.
            deficeKijyunootu = True
            ' newofficeService survives between clicks, so the same object goes to the dialog
            ' again while the type, kind code and start month are unchanged. A change in any of
            ' the three replaces it with a fresh OfficeService.
            If newofficeService Is Nothing OrElse _
               Not (newofficeService.GetServiceKind.GetServiceType.Equals(GetSelectedServiceType) AndAlso _
               newofficeService.GetServiceKindCode.Equals(selectedServiceKind.GetServiceKindCode) AndAlso _
               newofficeService.GetStartMonth.Equals(startmonth)) Then
                newofficeService = New OfficeService(GetSelectedServiceType, selectedServiceKind.GetServiceKindCode, startmonth)
            End If
            Me.officeService = newofficeService
        Else
            '参照モードの場合
            Me.officeService = GetSelectedOfficeService()
            ' In this branch, GetSelectedOfficeService supplies both the service and its
            ' ServiceKind, so the kind combo is not read.
            selectedServiceKind = Me.officeService.GetServiceKind
            deficeKijyunootu = False
        End If

        Me.officeKijyunhiyougakuForm.ShowDialog(Me, Me.officeService, selectedServiceKind, selectedServiceType,
                                                deficeKijyunootu, Me.strCommonInfo)
        ' 基準費用額情報フラグON
        Me.officeKijyunhiyougakuFlag = False
    End Sub


    ''' <summary>
    ''' Colours lbl_Service: lime with a bold font in editable cases, otherwise the colour
    ''' 192,255,255 with a regular font. Reference mode always takes the plain look, and officeKind
    ''' "1" in Normal state is always lime. Other office kinds are lime only in Normal state with a
    ''' service type selected and the service kind combo enabled.
    ''' </summary>
    Friend Sub SetLblServiceMode(ByVal officeKind As String)

        If Me.strCommonInfo.IsReference Then
            Me.lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Return
        End If

        If officeKind.Equals("1") Then
            '通所・訪問の場合の色分け
            If Me.state = EdittingState.Normal Then
                Me.lbl_Service.BackColor = Color.Lime
                Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        Else
            If Me.state = EdittingState.Normal Then
                'サービス種類が入力されている場合
                If Me.icmb_ServiceType.SelectedItem IsNot Nothing Then
                    If Me.icmb_ServiceKind.Enabled = True Then
                        '背景色をグリーンにする
                        Me.lbl_Service.BackColor = Color.Lime
                        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    Else
                        '背景色をグレーにする
                        Me.lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    End If
                Else
                    '背景色をグレーにする
                    Me.lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                    Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If
            Else
                '背景色をグレーにする
                Me.lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 指定された事業所番号の事業所に登録されている様式情報リストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>各サービスに対して紐づいている様式情報の重複を削除した、様式情報リストを返す</remarks>
    Friend Function GetstyleInfoListInfo() As IList

        ' Gathers the style entries of every grid row's OfficeService from OfficeLedger and hands
        ' them to SortstyleInfoList. An empty grid returns an empty list without querying. The
        ' returned list holds the YoushikiName1 strings produced by the sort, not
        ' OfficeServiceStyle objects.
        Dim ArystyleInfoList As IList = New System.Collections.ArrayList
        Dim tpArystyleInfoList As IList = New System.Collections.ArrayList

        Dim rowService As OfficeService
        If Me.spr_ServiceList.RowCount = 0 Then
            Return ArystyleInfoList
        End If

        For i As Integer = 0 To Me.spr_ServiceList.RowCount - 1

            ' Cell 17 of each row holds the row's OfficeService object, the same cell that
            ' SetReferenceMode and GetSelectedOffice read.
            rowService = DirectCast(Me.spr_ServiceList.Rows(i).Cells(17).Value, OfficeService)
            Dim tpstyleInfoList As IList = New System.Collections.ArrayList()
            Dim j As Integer = 0
            tpstyleInfoList = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetOfficeServicestyle(rowService)

            If tpstyleInfoList.Count > 0 Then

                For j = 0 To tpstyleInfoList.Count - 1
                    tpArystyleInfoList.Add(tpstyleInfoList(j))
                Next

            End If

        Next

        ArystyleInfoList = SortstyleInfoList(tpArystyleInfoList)

        Return ArystyleInfoList
    End Function

    ''' <summary>
    ''' 予めユーザーチェックしたい順に並べられた配列に従って、チェックを入れると思われる順にStyleInfoをソートする
    ''' </summary>
    ''' <param name="tpstyleInfoList">元となる、未ソート時の様式情報配列</param>
    ''' <returns>tpstyleInfoListをソートした変数</returns>
    ''' <remarks>
    ''' 2010092 Add 
    ''' </remarks>
    Private Function SortstyleInfoList(ByVal tpstyleInfoList As IList) As IList

        ' Gives the order of the style numbers in the result. A style whose GetYoushikiNo is not
        ' in this list never reaches the result, and the trailing empty string matches styles
        ' whose number is an empty string.
        Dim arysortsequns As New ArrayList(New String() {"03",
                                                         "14",
                                                         "27",
                                                         "04",
                                                         "15",
                                                         "05",
                                                         "16",
                                                         "29",
                                                         "30",
                                                         "06",
                                                         "17",
                                                         "18",
                                                         "19",
                                                         "20",
                                                         "21",
                                                         "22",
                                                         "23",
                                                         "25",
                                                         "12",
                                                         "24",
                                                         "28",
                                                         "08",
                                                         "09",
                                                         "31",
                                                         "10",
                                                         "13",
                                                         "11",
                                                         "" _
                })


        Dim aStr As String = String.Empty
        Dim latestSortlist As IList = New System.Collections.ArrayList()

        ' For each number in turn, the inner loop adds the YoushikiName1 of the first style with
        ' that number whose name is not yet in the result, then stops. At most one name is added
        ' per number. For example, styles ("14","A"), ("03","B"), ("03","C") give ["B","A"]: "03"
        ' comes first in the order, and only "B" is taken for it.
        For Each aStr In arysortsequns
            'tpstyleInfoList の並び替えを実施する
            Dim j As Integer = 0

            For j = 0 To tpstyleInfoList.Count - 1

                Dim stroneoffservicestyleinfo As OfficeServiceStyle = New OfficeServiceStyle()
                stroneoffservicestyleinfo = CType(tpstyleInfoList(j), OfficeServiceStyle)

                ' Names are compared with Contains, so two styles with the same name but different
                ' numbers yield one entry, placed at whichever of their numbers comes first in the
                ' order.
                If aStr.Equals(stroneoffservicestyleinfo.GetYoushikiNo) AndAlso (Not latestSortlist.Contains(stroneoffservicestyleinfo.GetYoushikiName1)) Then
                    latestSortlist.Add(stroneoffservicestyleinfo.GetYoushikiName1)
                    Exit For

                End If

            Next

        Next

        Return latestSortlist
    End Function

    ''' <summary>
    ''' スクロールバーの検索ロジック
    ''' </summary>
    ''' <param name="datagrid"></param>
    Private Sub spr_ServiceList_ScrollBar_Load(ByVal datagrid As DataGridView)
        ' Finds the first VScrollBar among the grid's child controls, keeps it in
        ' spr_ServiceListVsBar and forces it visible at once. Removing the handler before adding
        ' it means repeated calls leave exactly one subscription.
        Dim ctl As Control
        For Each ctl In datagrid.Controls
            If TypeOf (ctl) Is VScrollBar Then
                spr_ServiceListVsBar = CType(ctl, VScrollBar)
                RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf spr_ServiceList_VsBar_VisibleChanged
                AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf spr_ServiceList_VsBar_VisibleChanged
                spr_ServiceListVsBar.Visible = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' スクロールバーの表示または非表示された時に発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub spr_ServiceList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps the vertical scroll bar on screen when the grid hides it. The handler is detached
        ' while it works, so its own Show call does not re-enter it, and it is attached again at
        ' the end.
        RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf spr_ServiceList_VsBar_VisibleChanged
        If spr_ServiceListVsBar.Visible = False Then
            '配置を変える
            ' ↓20100101移行では移行をカバーするために１を増やして、バーを配置前よりちょっとした。
            ' 　現行では移行をカバーするため、２を増やして、バーを配置前よりちょっとした。
            Dim i As Integer = 2
            ' Places the bar against the right inner edge, one pixel in from the right and the
            ' top, with a height two pixels less than the client area. For a 500 by 300 client
            ' area and a bar 17 wide, it goes to (482, 1) with size 17 by 298.
            spr_ServiceListVsBar.Location = New Point(spr_ServiceList.ClientRectangle.Width - spr_ServiceListVsBar.Width - 1, 1)
            spr_ServiceListVsBar.Size = New System.Drawing.Size(spr_ServiceListVsBar.Width, spr_ServiceList.ClientRectangle.Height - i)
            spr_ServiceListVsBar.Show()
        End If
        AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf spr_ServiceList_VsBar_VisibleChanged
    End Sub

    ''' <summary>
    ''' 参照モードにする場合に実行する共通処理
    ''' </summary>
    ''' <param name="stmpCommInfo"></param>
    ''' <remarks></remarks>
    Friend Sub SetReferenceMode(ByVal stmpCommInfo As CommonInfo)
        ' Switches to read-only reference mode: stores the CommonInfo, sets state to Reference,
        ' disables the inputs and their labels, and repaints the labels in the colour 192,255,255
        ' with a regular font. Of the buttons set here, only the base-cost, up and care-manager
        ' buttons can stay enabled, each under its own condition below.
        Dim i As Integer
        Dim rowindex As Integer

        strCommonInfo = stmpCommInfo
        Me.state = EdittingState.Reference

        ' The selected kind is read once and used twice: passed to SetChiikiKubunMode, and checked
        ' for the base-cost button below.
        Dim sek As ServiceKind = GetSelectedServiceKind()

        Me.lbl_Service.Enabled = False
        Me.icmb_ServiceType.Enabled = False
        Me.icmb_ServiceKind.Enabled = False
        Me.lbl_ServiceStartMonth.Enabled = False
        Me.idt_StartNengetsu.Enabled = False
        Me.lbl_ServiceEndMonth.Enabled = False
        Me.idt_EndNengetsu.Enabled = False
        Call Me.SetChiikiKubunMode(sek)

        Me.btn_ChiikiList.Enabled = False
        Me.lbl_Waribikiritsu.Enabled = False
        Me.inm_Waribiki.Enabled = False
        Me.lbl_Percent.Enabled = False

        Me.icmb_TokuteiJigyousyo.Enabled = False
        Me.lbl_TokuteiJigyousyo.Enabled = False

        Me.lbl_Syahuku.Enabled = False
        Me.grp_SyahukuKeigen.Enabled = False

        Me.icmb_Syogukaizen.Enabled = False
        Me.lbl_Syogukaizen.Enabled = False

        Me.lbl_Tokuteisyogukaizen.Enabled = False
        Me.icmb_Tokuteisyogukaizen.Enabled = False

        ' ベースアップ支援加算
        Me.lbl_BaseupSien.Enabled = False
        Me.icmb_BaseupSien.Enabled = False

        If Me.spr_ServiceList.CurrentRow IsNot Nothing Then
            rowindex = Me.spr_ServiceList.CurrentRow.Index
            ' The base-cost button stays usable only when a row is current, the selected kind
            ' allows a food and residence cost, and IsRecentService accepts that row's index.
            If sek IsNot Nothing AndAlso sek.CanSetFoodResidentCost AndAlso IsRecentService(rowindex) Then
                Me.btn_Kijyunhoyiogaku.Enabled = True
            Else
                Me.btn_Kijyunhoyiogaku.Enabled = False
            End If
        Else
            Me.btn_Kijyunhoyiogaku.Enabled = False
        End If

        Me.btn_Down.Enabled = False
        Me.btn_Down.Visible = False
        ' The up button switches to its reference image and is enabled only when the grid has
        ' rows, while the down and delete buttons are disabled and hidden.
        Me.btn_Up.Image = My.Resources.btn_up_sansyo
        If Me.spr_ServiceList.RowCount > 0 Then
            Me.btn_Up.Enabled = True
        Else
            Me.btn_Up.Enabled = False
        End If
        Me.btn_Delete.Enabled = False
        Me.btn_Delete.Visible = False
        Me.btn_CareManager.Enabled = False
        If Me.spr_ServiceList.RowCount > 0 Then
            For i = 0 To Me.spr_ServiceList.RowCount - 1
                Dim serviceKindCode As String = DirectCast(Me.spr_ServiceList.Rows(i).Cells(17).Value, OfficeService).GetServiceKindCode

                ' The care-manager button is enabled when at least one row's service kind code is
                ' "43", "46", "73", "75", "77" or "AF". The loop stops at the first match.
                If serviceKindCode.Equals("43") OrElse serviceKindCode.Equals("46") OrElse _
                    serviceKindCode.Equals("73") OrElse serviceKindCode.Equals("75") OrElse _
                    serviceKindCode.Equals("77") OrElse serviceKindCode.Equals("AF") Then
                    Me.btn_CareManager.Enabled = True
                    'ボタン有効時はfor文を抜けて大丈夫
                    Exit For
                End If
            Next
        End If

        Me.lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ChiikiKubun.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ChiikiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceStartMonth.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceStartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceEndMonth.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceEndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        Me.lbl_TokuteiJigyousyo.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokuteiJigyousyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Syogukaizen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syogukaizen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        Me.lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tokuteisyogukaizen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        Me.lbl_BaseupSien.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_BaseupSien.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        ' The combo boxes all return to white, the same as SetAllControlBackColor does for them.
        Call SetComboBoxBackColor(Color.White, Me.icmb_ServiceType)
        Call SetComboBoxBackColor(Color.White, Me.icmb_ServiceKind)
        Call SetComboBoxBackColor(Color.White, Me.icmb_ChiikiKubun)
        Call SetComboBoxBackColor(Color.White, Me.icmb_TokuteiJigyousyo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Syogukaizen)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Tokuteisyogukaizen)
        Call SetComboBoxBackColor(Color.White, Me.icmb_BaseupSien)
    End Sub

    ''' <summary>
    ''' 選択された行のOfficeStyleInfoを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedOffice(ByVal kubn As Integer) As OfficeServiceStyle

        ' Builds a search key holding the current office's number and name plus one service kind
        ' code. With kubn 0, the code comes from the first selected grid row, so a row must be
        ' selected. Any other kubn reads the service kind combo, which then needs a selection.
        Dim serviceStyle As OfficeServiceStyle = New OfficeServiceStyle()
        serviceStyle.SetOfficeNo(currentOffice.GetOfficeNo())
        serviceStyle.SetOfficeName(currentOffice.GetOfficeName())

        '月遅れ区分 = "0" 最新データの場合、スプレッドに選択されているデータから取得する
        If kubn = 0 Then
            serviceStyle.SetServiceKind(DirectCast(Me.spr_ServiceList.SelectedRows(0).Cells(17).Value, OfficeService).GetServiceKindCode())
        Else
            serviceStyle.SetServiceKind(DirectCast(Me.icmb_ServiceKind.SubItems(Me.icmb_ServiceKind.SelectedIndex), ServiceKind).GetServiceKindCode())
        End If
        Return serviceStyle

    End Function

    ''' <summary>
    '''  様式情報が紐付くレコードが存在するか否かを確認する
    ''' </summary>
    ''' <param name="serviceStyle">検索するレコード</param>
    ''' <returns></returns>
    ''' <remarks>検索結果を返す 2010201</remarks>
    Private Function HasUntransmissions(ByVal serviceStyle As OfficeServiceStyle) As IList

        ' Delegates the check to the ClaimYearInfo singleton and returns its result list as it
        ' comes back.
        Return Business.Sender.ClaimYearInfo.GetInstance.HasUntransmissions(serviceStyle)

    End Function

End Class
End Namespace
