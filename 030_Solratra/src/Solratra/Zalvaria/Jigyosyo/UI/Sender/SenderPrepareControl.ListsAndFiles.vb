' Prepares claim data for transmission: it fills two sheets, loads the pending counts and the
' month list, creates files for the chosen medium, and records what was prepared. The selected
' medium in icmb_Transmission decides the visible controls, the output folder, the file extension,
' the archive flag and the medium code passed to every CSV writer. The pending list keeps each
' row's ISenderInvoiceInfo in column 9, and several methods read it back from there. The build
' steps share fields and depend on each other: SetClaimDataToClaimYear stamps file names,
' CheckFoundCsvFile uses those names to fill senderInvoices or clear the claim years, and
' CreateCSVFile and UpdateClaimYears act only on what survives.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Sender
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    Partial Public Class SenderPrepareControl
        Inherits System.Windows.Forms.UserControl
        Implements IMenuClosingHandler

#Region "インスタンス変数"

        '送信対象の請求年月

        ' 給付印刷画面

        ' 請求一覧印刷画面
#End Region


#Region "伝送媒体の選択ドロップダウンリストに変更があった場合の処理"

        ''' <summary>
        ''' 選択媒体により項目の設定を行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetControlSelectedMakingMedium()
            ' Each branch sets which path controls are visible for one medium. If the selected
            ' value matches none of the four items, the controls keep their current state.
            If TRANSMISSION_ITEM2.Equals(icmb_Transmission.SelectedValue) Then
                ''伝送（国保連インターネット）の場合''
                ied_FilePath.Visible = True
                ' Both transmission choices fill the path box with a fixed send directory instead
                ' of letting the user browse, so the browse button is hidden for them.
                ied_FilePath.Text = SenderApplicationInfo.GetDataSendOfficeDirectoryInternet() '伝送ファイルの保存先'
                icmb_Drive.Visible = False
                lbl_Drive.Text = LetterRepository.GetMessage("L008")
                btn_SelectDrectory.Visible = False

            ElseIf TRANSMISSION_ITEM1.Equals(icmb_Transmission.SelectedValue) Then
                ''伝送（国保連）の場合''
                ied_FilePath.Visible = True
                ied_FilePath.Text = SenderApplicationInfo.GetDataSendOfficeDirectory() '伝送ファイルの保存先'
                icmb_Drive.Visible = False
                lbl_Drive.Text = LetterRepository.GetMessage("L008") '「保存先」出力
                btn_SelectDrectory.Visible = False

            ElseIf CommonConst.MEDIUM_TYPE_FD_DISK.Equals(icmb_Transmission.SelectedValue) Then
                ''FDを選択した場合''
                ied_FilePath.Visible = False
                ' For FD only the drive combo is shown, and GetPath then reads icmb_Drive.Text
                ' instead of the path box.
                icmb_Drive.Visible = True
                lbl_Drive.Text = LetterRepository.GetMessage("L004")
                btn_SelectDrectory.Visible = False

            ElseIf SPECIFY_FOLDER_ITEM.Equals(icmb_Transmission.SelectedValue) Then
                ''指定フォルダを選択した場合''
                ied_FilePath.Visible = True
                ' The trailing backslash is needed because GetPath's result is joined directly to
                ' a file name in IsFoundCreateFile.
                ied_FilePath.Text = ApplicationInfo.GetInstance.GetKaigoPath & "\"
                icmb_Drive.Visible = False
                lbl_Drive.Text = LetterRepository.GetMessage("L008")
                btn_SelectDrectory.Visible = True
            End If

            ' コントロール再描画
            Application.DoEvents()

        End Sub

        ''' <summary>
        ''' Any change of medium re-evaluates the visible controls and the default save location.
        ''' </summary>
        Private Sub icmb_Transmission_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Transmission.SelectedIndexChanged
            SetControlSelectedMakingMedium()
        End Sub

#End Region

#Region "SetDateTo"
        ''' <summary>
        '''  未送信の請求年月リストから、データをシートに書き込む処理
        ''' </summary>
        Private Sub SetDataToInvoiceUntransmissions()

            ' データをクリア
            With spr_InvoiceList_Sheet1.Models.Data
                ' Resetting RowCount to 0 lets each appended row take the current RowCount as its
                ' index, starting from 0.
                .RowCount = 0
            End With

            Dim sendCtrl As New SenderController()

            ' Regular pending claims are loaded first and SO claims second, so SO rows always
            ' follow the regular ones in the sheet.
            Dim untransmissions As IList = sendCtrl.GetInvoiceUntransmissions()
            Dim untransmissions_SO As IList

            ' SortedList orders the claims by key before they are written, so rows appear by
            ' service month and then by sequence.
            Dim untransmissions_List As New SortedList

            For Each item As ClaimYear In untransmissions

                ' The key is the service month followed by the sequence number padded to ten
                ' digits. For example, month "202404" with sequence 12 gives "2024040000000012",
                ' so sequence 12 sorts after sequence 9 in the same month. A repeated key makes
                ' SortedList.Add throw ArgumentException.
                untransmissions_List.Add(item.GetServiceMonth & item.GetInvoiceYmmSeqNo.ToString("0000000000"), item)

            Next

            ' GetValueList returns the values in key order, so index i walks the claims from the
            ' lowest key upward.
            For i As Integer = 0 To untransmissions_List.GetValueList.Count - 1

                Dim claimyear2 As ClaimYear = untransmissions_List.GetValueList.Item(i)

                Dim senderInvoiceInfo As ISenderInvoiceInfo = sendCtrl.GetSenderInvoiceInfo(claimyear2)
                Dim info As InvoiceAndInvoiceSevenInfo = senderInvoiceInfo.GetInvoiceAndInvoiceSevenInfo()

                ' In this loop, claims identified as "7113" are skipped, and so are claims with a
                ' count of zero. The SO loop below keeps only "7113".
                If info.GetIdentificationNo() <> "7113" Then
                    If info.GetCount() > 0 Then
                        ' シートに書き込む

                        With spr_InvoiceList_Sheet1.Models.Data
                            Dim row As Integer = .RowCount
                            .RowCount += 1
                            ' Column 0 holds only the first character of the literal. Later
                            ' methods compare this cell with the first character of "総合" to choose
                            ' the concrete info type to cast column 9 to.
                            .SetValue(row, 0, "請求".Chars(0))     ' 種別
                            .SetValue(row, 1, info.GetCount)                              ' 件数
                            .SetValue(row, 2, DateUtil.ToJapaneseMonth(claimyear2.GetServiceMonth))                 ' 請求年月
                            .SetValue(row, 3, info.GetMainRewardInsuranceAmountClaimed)          ' 主たる給付_保険
                            .SetValue(row, 4, info.GetMainRewardPublicExpenseAmountClaimed)   ' 主たる給付_公費
                            .SetValue(row, 5, info.GetSpecificImprisonedPersonInsuranceAmountClaimed) ' 特定入所者給付_保険
                            .SetValue(row, 6, info.GetSpecificImprisonedPersonPublicExpenseAmountClaimed) ' 特定入所者給付_公費
                            .SetValue(row, 7, info.GetTradingVolumeInsuranceAmountClaimed)       ' 取引量給付_保険
                            .SetValue(row, 8, info.GetTradingVolumePublicExpenseAmountClaimed)   ' 取引量給付_公費
                            ' The info object itself is stored in column 9. The print and
                            ' file-building methods read it back from here instead of reloading
                            ' it.
                            .SetValue(row, 9, senderInvoiceInfo)                                            ' 請求内容のセット
                        End With
                    End If
                End If
            Next

            ' SO claims follow the same sort-and-append pattern but use the SO getters on the
            ' controller and on the info object.
            untransmissions_SO = sendCtrl.GetSOInvoiceUntransmissions()

            Dim untransmissions_List_SO As New SortedList

            For Each item As ClaimYear In untransmissions_SO

                untransmissions_List_SO.Add(item.GetServiceMonth & item.GetInvoiceYmmSeqNo.ToString("0000000000"), item)

            Next


            For j As Integer = 0 To untransmissions_List_SO.GetValueList.Count - 1

                Dim claimyear2 As ClaimYear = untransmissions_List_SO.GetValueList.Item(j)

                Dim senderInvoiceInfo As ISenderInvoiceInfo = sendCtrl.GetSenderSOInvoiceInfo(claimyear2)
                Dim info As InvoiceAndInvoiceSevenInfo = senderInvoiceInfo.GetSOInvoiceAndInvoiceSevenInfo()

                ' Only "7113" rows with a positive count are added. Their special-resident and
                ' trading-volume columns are written as fixed zeros.
                If info.GetIdentificationNo() = "7113" Then
                    If info.GetCount() > 0 Then
                        ' シートに書き込む

                        With spr_InvoiceList_Sheet1.Models.Data
                            Dim row As Integer = .RowCount
                            .RowCount += 1
                            .SetValue(row, 0, "総合".Chars(0))     ' 種別
                            .SetValue(row, 1, info.GetCount)                              ' 件数
                            .SetValue(row, 2, DateUtil.ToJapaneseMonth(claimyear2.GetServiceMonth))                 ' 請求年月
                            .SetValue(row, 3, info.GetMainRewardInsuranceAmountClaimed)          ' 主たる給付_保険
                            .SetValue(row, 4, info.GetMainRewardPublicExpenseAmountClaimed)   ' 主たる給付_公費
                            .SetValue(row, 5, 0) ' 特定入所者給付_保険
                            .SetValue(row, 6, 0) ' 特定入所者給付_公費
                            .SetValue(row, 7, 0)       ' 取引量給付_保険
                            .SetValue(row, 8, 0)   ' 取引量給付_公費
                            .SetValue(row, 9, senderInvoiceInfo)                                            ' 請求内容のセット
                        End With
                    End If
                End If
            Next

        End Sub

        ''' <summary>
        '''  未送信の支給情報データをセット
        ''' </summary>
        Private Sub SetDataToBenefitUntransmissions()

            ' GetBenefitCount
            Dim sendCtrl As New SenderController()

            ' senderBenefit is kept in a field. SetClaimDataToClaimYear, CreateCSVFile and
            ' UpdateClaimYears use it later.
            senderBenefit = sendCtrl.GetSenderBenefitInfo()
            lbl_BenefitCnt.Text = StringConverter.ToCommaEditZeroToZero(senderBenefit.GetBenefitCount)
        End Sub

        ''' <summary>
        '''  未送信の審査請求情報データをセット
        ''' </summary>
        Private Sub SetDataToReexaminationUntransmissions()

            ' GetReexaminationCount  
            Dim sendCtrl As New SenderController()

            ' senderReexamination is kept in a field like senderBenefit, and later steps read its
            ' count and CSV writer from it.
            senderReexamination = sendCtrl.GetSenderReexaminationInfo()
            lbl_ReexaminationCnt.Text = StringConverter.ToCommaEditZeroToZero(senderReexamination.GetReexaminationCount)

        End Sub

        ''' <summary>
        '''  請求年月用コンボボックスに項目を追加する
        ''' </summary>
        Private Sub SetDataToClaimMonth()
            ' データをクリア
            icmb_SelectSeikyuMonth.Items.Clear()

            Dim strMonth As String
            Dim index As Integer
            ' Each item shows the Japanese-era month and keeps the raw month string in
            ' SubItems(1). SetDataToTransmissionsList reads that raw value back as its lookup key.
            For Each strMonth In SenderPrepareControl.TransmissionClaimYears.GetClaimMonths()
                index = icmb_SelectSeikyuMonth.Items.Add(DateUtil.ToJapaneseMonth(strMonth))
                icmb_SelectSeikyuMonth.Items(index).SubItems.Add(strMonth)
            Next

        End Sub

        ''' <summary>
        ''' 保存先から伝送予定一覧へとデータをセットする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataToTransmissionsList()

            ' シートを空にする
            Dim claimYears As IList
            ' The sheet is emptied even when the combo is empty, so no stale rows remain after the
            ' early exit.
            With spr_SendAfter_Sheet1.Models.Data
                .RowCount = 0
                ' セットされていないなら終了
                If 1 > icmb_SelectSeikyuMonth.Items.Count Then
                    ' With no months loaded there is no selection to read, so the list stays
                    ' empty.
                    Exit Sub
                End If

                ' データを設定
                claimYears = SenderPrepareControl.TransmissionClaimYears.GetClaimYears(CStr(icmb_SelectSeikyuMonth.SelectedItem.SubItems(1).Value))
                ' Rows are added in the order GetClaimYears returns them. Because RowCount was
                ' reset to 0, index i is always the row just added.
                For i As Integer = 0 To claimYears.Count - 1
                    Dim cy As ClaimYear
                    cy = claimYears(i)
                    .RowCount += 1
                    ' This column always shows the name with ".csv", whatever extension
                    ' GetExtension gives for the current medium.
                    .SetValue(i, 0, cy.GetClaimFileName & ".csv")
                    .SetValue(i, 1, ClaimDataDefinition.GetExchangeInfoIdentificationName(cy.GetExchangeInfoIdentificationNo()))
                    ' GetServiceMonth returns an empty string for codes other than "7111" and
                    ' "7113", and those rows show a dash instead.
                    If GetServiceMonth(cy).Equals(String.Empty) Then
                        .SetValue(i, 2, "－")
                    Else
                        .SetValue(i, 2, GetServiceMonth(cy))
                    End If
                    .SetValue(i, 3, DateUtil.ToJapaneseTime(cy.GetClaimDate()))
                    ' Column 4 keeps the ClaimYear object, and DoInvoiceInfoPrint reads it from
                    ' here.
                    .SetValue(i, 4, cy)
                Next

            End With
        End Sub

#End Region

#Region "ディレクトリ作成処理"
        ''' <summary>
        ''' 作業フォルダおよび、データ出力フォルダを作成する
        ''' </summary>
        Private Sub CreateDirectory()
            '作業ディレクトリの作成
            If SenderApplicationInfo.IsExistWorkOfficeDirectory = True Then
                ' The work directory is deleted and recreated so it starts empty. CreateCSVFile
                ' later moves every file with the current extension out of it, so leftover files
                ' would be moved too.
                SenderApplicationInfo.DeleteWorkOfficeDirectory()
            End If
            SenderApplicationInfo.CreateWorkOfficeDirectory()

            ' The send directories are created only when IsInstalledDenso is true, and only when
            ' they do not already exist.
            If ApplicationInfo.GetInstance.IsInstalledDenso Then
                'データ出力フォルダの作成'
                If SenderApplicationInfo.IsDataSendOfficeDirectory() = False Then
                    SenderApplicationInfo.CreateDataSendOfficeDirectory() '国保連用'
                End If

                If SenderApplicationInfo.IsDataSendOfficeDirectoryInternet() = False Then
                    SenderApplicationInfo.CreateDataSendOfficeDirectoryInternet() 'インターネット国保連用'
                End If
            End If
        End Sub
#End Region

#Region "印刷処理"
        ''' <summary>
        ''' 請求情報の印刷
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DoInvoiceInfoPrint()
            ' Printing needs either the active row of the pending list or a selected row of the
            ' transmission list. If neither is usable, the W032 message is shown.
            Try
                ' コントロールの入力内容チェック
                Dim info As ISenderInvoiceInfo = Nothing
                Dim selectedClaimYear As ClaimYear = Nothing
                If spr_InvoiceList_Sheet1.RowCount > 0 Then
                    ' The first character in column 0 decides whether column 9 is cast to
                    ' SenderInvoiceInfo or SenderSOInvoiceInfo. A cell holding the other type
                    ' would make CType throw.
                    If CStr(spr_InvoiceList_Sheet1.Cells(spr_InvoiceList_Sheet1.ActiveRowIndex, 0).Value) <> "総合".Chars(0) Then
                        info = CType(spr_InvoiceList_Sheet1.Cells(spr_InvoiceList_Sheet1.ActiveRowIndex, 9).Value, SenderInvoiceInfo)
                    Else
                        info = CType(spr_InvoiceList_Sheet1.Cells(spr_InvoiceList_Sheet1.ActiveRowIndex, 9).Value, SenderSOInvoiceInfo)
                    End If
                End If
                If spr_SendAfter_Sheet1.RowCount > 0 AndAlso spr_SendAfter_Sheet1.SelectionCount <> 0 Then

                    ' The ActiveRowIndex is read only when SelectionCount is nonzero, so an active
                    ' row without a selection is ignored.
                    selectedClaimYear = spr_SendAfter_Sheet1.Cells(spr_SendAfter_Sheet1.ActiveRowIndex, 4).Value
                    ' 総合レコードの場合、請求年月がセットされず、上書きされてしまうことがある為
                    If Not selectedClaimYear.GetExchangeInfoIdentificationNo().Equals("7111") Then
                        If Not selectedClaimYear.GetExchangeInfoIdentificationNo().Equals("7113") Then
                            selectedClaimYear = Nothing
                        End If
                    End If
                End If
                ' This throws only when both sources are empty. Either one alone is enough to open
                ' the print dialog.
                If info Is Nothing AndAlso selectedClaimYear Is Nothing Then
                    Throw New InvalidDataException("W032")
                End If
                ' The print form is created once and kept in a field, so later calls reuse the
                ' same instance.
                If iInfoPrintForm Is Nothing Then
                    iInfoPrintForm = New InvoiceInfoPrintForm()
                End If

                iInfoPrintForm.ShowDialog(Me, info, selectedClaimYear)

            Catch ex As InvalidDataException
                ' InvalidDataException shows its message code and, when it carries a control,
                ' moves focus to that control. The form's ActiveControl is then cleared.
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl.Focus()
                End If
                Me.FindForm.ActiveControl = Nothing
            Catch ex As BusinessException
                ' BusinessException is reported through the error dialog. Any other exception type
                ' is not caught here.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' 請求一覧の印刷
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DoInvoiceListPrint()
            Try
                Dim info As IList = New ArrayList
                Dim senderInvoiceInfo As ISenderInvoiceInfo = Nothing


                ' コントロールの入力内容チェック

                Dim gyoukataOld As String
                ' Every row of the pending list is collected, not only the selected one, so the
                ' list print covers the whole sheet.
                For i As Integer = 0 To spr_InvoiceList_Sheet1.RowCount - 1
                    gyoukataOld = spr_InvoiceList_Sheet1.Cells(i, 0).Value
                    If gyoukataOld <> "総合".Chars(0) Then
                        senderInvoiceInfo = CType(spr_InvoiceList_Sheet1.Cells(i, 9).Value, SenderInvoiceInfo)
                    Else
                        senderInvoiceInfo = CType(spr_InvoiceList_Sheet1.Cells(i, 9).Value, SenderSOInvoiceInfo)
                    End If

                    info.Add(senderInvoiceInfo)
                Next

                ' An empty sheet leaves info with no items, and W032 is raised before any print
                ' form is created.
                If info.Count < 1 Then
                    Throw New InvalidDataException("W032")
                End If
                If iListPrintForm Is Nothing Then
                    iListPrintForm = New InvoiceListPrintForm()
                End If

                iListPrintForm.ShowDialog(Me, info)

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl.Focus()
                End If
                Me.FindForm.ActiveControl = Nothing
            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub

#End Region

#Region "請求年月のセット処理"
        ''' <summary>
        ''' 送信対象の請求情報に請求年月をセットする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetClaimDataToClaimYear()
            ' One timestamp is taken for the whole run, so every invoice, benefit and
            ' reexamination ClaimYear built here gets the same claim date.
            Dim sysDate As String = DateTime.Now.ToString("yyyyMMddHHmmss")

            '----------------------------------------------------------------------
            '詳細一覧画面
            '----------------------------------------------------------------------
            Dim invoiceListSB As FarPoint.Win.Spread.Model.ISheetDataModel = spr_InvoiceList_Sheet1.Models.Data
            Dim senderInvoiceInfo As ISenderInvoiceInfo = Nothing
            Dim gyoukataOld As String
            Dim invoiceClaimYear As ClaimYear
            For i As Integer = 0 To spr_InvoiceList_Sheet1.RowCount - 1
                gyoukataOld = spr_InvoiceList_Sheet1.Cells(i, 0).Value
                If gyoukataOld <> "総合".Chars(0) Then
                    senderInvoiceInfo = CType(spr_InvoiceList_Sheet1.Cells(i, 9).Value, SenderInvoiceInfo)
                Else
                    senderInvoiceInfo = CType(spr_InvoiceList_Sheet1.Cells(i, 9).Value, SenderSOInvoiceInfo)
                End If
                invoiceClaimYear = senderInvoiceInfo.GetClaimYear()

                invoiceClaimYear.SetClaimMonth(DateUtil.ToDominicalMonth(ied_ClaimMonth.Text))
                ' The file name is computed by the ClaimYear itself, after its claim month has
                ' been assigned. IsFoundCreateFile relies on this name to find existing files.
                invoiceClaimYear.SetClaimFileName(invoiceClaimYear.CreationClaimFileName())
                invoiceClaimYear.SetClaimVersion(ApplicationInfo.GetInstance().GetZalvariaVersion())
                invoiceClaimYear.SetClaimDate(sysDate)
                senderInvoiceInfo.SetClaimYear(invoiceClaimYear)

                ' The updated info is written back into column 9, so CheckFoundCsvFile reads the
                ' stamped ClaimYear from the cell.
                invoiceListSB.SetValue(i, 9, senderInvoiceInfo)
            Next

            ' コントロールから対象情報のセットを行う
            If senderBenefit.GetBenefitCount = 0 Then
                benefitClaimYear = Nothing
            Else
                benefitClaimYear = CreateClaimYear(sysDate, "8121")
            End If

            If senderReexamination.GetReexaminationCount = 0 Then
                reexaminationClaimYear = Nothing
            Else
                reexaminationClaimYear = CreateClaimYear(sysDate, "71B1")
            End If

        End Sub

        ''' <summary>
        ''' ClaimYearを生成します。
        ''' </summary>
        ''' <param name="sysDatetime">システム日時</param>
        ''' <param name="code">交換情報識別番号</param>
        ''' <returns>引数に応じた請求年月TO</returns>
        ''' <remarks></remarks>
        Private Function CreateClaimYear(ByVal sysDatetime As String, ByVal code As String) As ClaimYear
            ' A new ClaimYear is built from the login office number, the entered claim month and
            ' the given code. Its file name is computed only after those three fields are set.
            Dim newClaimYear As New ClaimYear
            newClaimYear.SetOfficeNo(OfficeLedger.GetInstance.GetLoginOffice.GetOfficeNo())
            newClaimYear.SetClaimMonth(DateUtil.ToDominicalMonth(ied_ClaimMonth.Text))
            newClaimYear.SetExchangeInfoIdentificationNo(code)
            newClaimYear.SetClaimFileName(newClaimYear.CreationClaimFileName())
            newClaimYear.SetClaimVersion(ApplicationInfo.GetInstance().GetZalvariaVersion())
            newClaimYear.SetClaimDate(sysDatetime)
            Return newClaimYear
        End Function


#End Region


#Region "送信対象ファイルのピックアップ"

        ''' <summary>
        ''' 上書き対象ファイルがあるか、チェックする。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckFoundCsvFile()
            '----------------------------------------------------------------------
            '詳細一覧画面
            '----------------------------------------------------------------------
            Dim senderInvoiceInfo As ISenderInvoiceInfo = Nothing
            Dim gyoukataOld As String

            ' Rows whose file is absent, or whose overwrite the user confirms, are appended to
            ' senderInvoices. Declined rows are left out of file creation.
            For i As Integer = 0 To spr_InvoiceList_Sheet1.RowCount - 1

                gyoukataOld = spr_InvoiceList_Sheet1.Cells(i, 0).Value

                If gyoukataOld <> "総合".Chars(0) Then

                    senderInvoiceInfo = CType(spr_InvoiceList_Sheet1.Cells(i, 9).Value, SenderInvoiceInfo)

                Else

                    senderInvoiceInfo = CType(spr_InvoiceList_Sheet1.Cells(i, 9).Value, SenderSOInvoiceInfo)

                End If

                If IsFoundCreateFile(senderInvoiceInfo.GetClaimYear()) Then
                    ' senderInvoices is created only when a row qualifies, so it stays Nothing
                    ' when none do. CreateCSVFile and UpdateClaimYears test for that.
                    If senderInvoices Is Nothing Then
                        senderInvoices = New ArrayList
                    End If
                    senderInvoices.Add(senderInvoiceInfo)
                End If
            Next

            If benefitClaimYear IsNot Nothing Then
                ' A declined overwrite clears the benefit ClaimYear, and that removes the benefit
                ' data from CSV creation and from the update.
                If IsFoundCreateFile(benefitClaimYear) = False Then
                    benefitClaimYear = Nothing
                End If
            End If

            If reexaminationClaimYear IsNot Nothing Then
                If IsFoundCreateFile(reexaminationClaimYear) = False Then
                    reexaminationClaimYear = Nothing
                End If
            End If
        End Sub

        ''' <summary>
        ''' ファイルの上書義を確認する。
        ''' </summary>
        ''' <param name= "claimYear" >請求年月</param>
        ''' <returns>上書きする場合(True)</returns>
        ''' <remarks></remarks>
        Public Function IsFoundCreateFile(ByVal claimYear As ClaimYear) As Boolean
            ' The path is GetPath() joined directly with the file name and the medium's extension.
            ' For example, "<path>\" plus "X" plus the extension gives "<path>\X" with that
            ' extension.
            Dim fileName As String = claimYear.GetClaimFileName & GetExtension()
            Dim toFilePath As String = GetPath() & fileName
            ' A missing file needs no confirmation, so True means the file may be created.
            If System.IO.File.Exists(toFilePath) = False Then
                Return True
            End If

            ' The service month is shown only for codes "7111" and "7113". Other codes show a
            ' dash, the same rule GetServiceMonth applies.
            Dim ServiceMonth As String = "－"
            If claimYear.GetExchangeInfoIdentificationNo().Equals("7111") OrElse claimYear.GetExchangeInfoIdentificationNo().Equals("7113") Then
                ServiceMonth = DateUtil.ToJapaneseMonth(claimYear.GetServiceMonth)
            End If
            Dim options() As String = New String() {ClaimDataDefinition.GetExchangeInfoIdentificationName(claimYear.GetExchangeInfoIdentificationNo()), ServiceMonth, DateUtil.ToJapaneseMonth(claimYear.GetClaimMonth()), fileName}
            ' Options fill the C017 message in this order: identification name, service month,
            ' claim month, file name.
            If MessageBoxViewer.ShowDialog("C017", options) = DialogResult.Yes Then
                Dim fromFilePaths() As String = {toFilePath}
                ' On Yes, the existing file is copied into the work temp directory before it is
                ' replaced, and an existing copy there is overwritten.
                FileManipulator.CopyFiles(fromFilePaths, SenderApplicationInfo.GetWorkOfficeTempDirectory, True)
                Return True
            End If
            ' Any answer other than Yes keeps the existing file, and the caller drops that item.
            Return False
        End Function

#End Region

#Region "CSVファイル作成処理"
        ''' <summary>
        ''' CSVファイルを作成する。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CreateCSVFile()

            ' CSV 作成
            If senderInvoices IsNot Nothing Then
                Dim senderInvoiceInfo As ISenderInvoiceInfo
                For Each senderInvoiceInfo In senderInvoices
                    ' Each writer gets the medium code and the archive flag taken from the current
                    ' combo selection, so the medium must not change between the checks and this
                    ' step.
                    senderInvoiceInfo.CreateCSVFile(GetMakingMediumCode(), CanArchive())
                Next
            End If
            ' CSV 作成（給付管理情報、審査請求情報）
            If benefitClaimYear IsNot Nothing Then
                senderBenefit.CreateCSVFile(benefitClaimYear, GetMakingMediumCode(), CanArchive())
            End If
            If reexaminationClaimYear IsNot Nothing Then
                senderReexamination.CreateCSVFile(reexaminationClaimYear, GetMakingMediumCode(), CanArchive())
            End If


            ' CSV移動
            Dim csvFilPaths() As String
            ' Every file with the current extension in the work directory is moved to the output
            ' path and may overwrite files there. This depends on CreateDirectory having emptied
            ' the work directory.
            csvFilPaths = FileManipulator.FindFiles(SenderApplicationInfo.GetWorkOfficeDirectory, "*" & GetExtension())
            FileManipulator.MoveFiles(csvFilPaths, GetPath(), True)
        End Sub


        ''' <summary>
        ''' 交換情報テーブルへの登録等を行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub UpdateClaimYears()
            ' The ClaimYears of all prepared items are collected into one list and sent to the
            ' controller in a single UpdateClaimYears call.
            Dim claimYears As IList = New ArrayList

            If senderInvoices IsNot Nothing Then
                Dim senderInvoiceInfo As ISenderInvoiceInfo
                For Each senderInvoiceInfo In senderInvoices
                    claimYears.Add(senderInvoiceInfo.GetClaimYear())
                Next
            End If
            If benefitClaimYear IsNot Nothing Then
                Dim cy As ClaimYear
                ' For benefit and reexamination, benefitClaimYear and reexaminationClaimYear only
                ' decide whether to include the data. The records come from the claim years the
                ' sender objects report after creating their files.
                For Each cy In senderBenefit.GetTransmissionPreparationCompletionClaimYears()
                    claimYears.Add(cy)
                Next
            End If
            If reexaminationClaimYear IsNot Nothing Then
                Dim cy As ClaimYear
                For Each cy In senderReexamination.GetTransmissionPreparationCompletionClaimYears()
                    claimYears.Add(cy)
                Next
            End If

            Dim senderCtrl As New SenderController()

            senderCtrl.UpdateClaimYears(claimYears)
        End Sub

#End Region

#Region "ビジネスルール"

        ''' <summary>
        ''' btn_SendActionのEnableを設定する。
        ''' </summary>
        ''' <param name="mode">Enableにする場合にはTrueを指定する。Disableにする場合はFalseを指定する。</param>
        ''' <remarks></remarks>
        Private Sub SetControlSendActionBtn(ByVal mode As Boolean)
            ' Enable equals True, so the ElseIf branch runs only for mode True.
            Const Enable As Boolean = True

            If mode = False Then
                btn_SendAction.Enabled = False
            ElseIf mode = Enable Then
                ' AndAlso binds tighter than OrElse, so the button is enabled when the pending
                ' list has rows and an active row, or when either count label is above zero.
                If spr_InvoiceList_Sheet1.ActiveRowIndex >= 0 AndAlso spr_InvoiceList_Sheet1.RowCount <> 0 OrElse CType(lbl_BenefitCnt.Text, Integer) > 0 OrElse CType(lbl_ReexaminationCnt.Text, Integer) > 0 Then
                    btn_SendAction.Enabled = True
                Else
                    btn_SendAction.Enabled = False
                End If
            End If
        End Sub

        ''' <summary>
        ''' btn_CancellationのEnableを設定する。
        ''' </summary>
        ''' <param name="mode">Enableにする場合にはTrueを指定する。Disableにする場合はFalseを指定する。</param>
        ''' <remarks></remarks>
        Private Sub SetControlCancellationBtn(ByVal mode As Boolean)
            Const Enable As Boolean = True

            If mode = False Then
                btn_Cancellation.Enabled = False
            ElseIf mode = Enable Then
                ' Cancellation needs rows, an active row and at least one selection in the
                ' transmission list.
                If spr_SendAfter_Sheet1.ActiveRowIndex >= 0 AndAlso spr_SendAfter_Sheet1.RowCount <> 0 AndAlso spr_SendAfter_Sheet1.SelectionCount <> 0 Then
                    btn_Cancellation.Enabled = True
                Else
                    btn_Cancellation.Enabled = False
                End If
            End If
        End Sub

        ''' <summary>
        ''' 媒体種別区分を取得します。
        ''' </summary>
        ''' <returns>媒体種別区分</returns>
        ''' <remarks></remarks>
        Private Function GetMakingMediumCode() As String
            Dim kbn As String = String.Empty
            If TRANSMISSION_ITEM2.Equals(icmb_Transmission.SelectedValue) Then
                ' The Internet medium takes its code from NationalTreatyDenso, and the first
                ' transmission item uses the phone code. Both FD and the specified folder fall
                ' through to the FD code.
                kbn = New NationalTreatyDenso().DenData.GetTransmitMediaKubn
            ElseIf TRANSMISSION_ITEM1.Equals(icmb_Transmission.SelectedValue) Then
                ' 電話で送信
                kbn = Global.Solratra.Zalvaria.Jigyosyo.Util.CommonConst.MEDIUM_TYPE_PHONE
            Else
                ' ＦＤ（今はデフォルトでＦＤ）
                kbn = Global.Solratra.Zalvaria.Jigyosyo.Util.CommonConst.MEDIUM_TYPE_FD
            End If
            Return kbn
        End Function

        ''' <summary>
        ''' アーカイブ可能ならTRUE
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CanArchive() As Boolean
            ' Only the first transmission item allows archiving, so every other medium writes
            ' files without archiving.
            If TRANSMISSION_ITEM1.Equals(icmb_Transmission.SelectedValue) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' ファイル形式が媒体種別により変わる。ISDNならlzh、インターネットならzip
        ''' </summary>
        ''' <returns>拡張子</returns>
        ''' <remarks></remarks>
        Private Function GetExtension() As String

            ' The first transmission item gives the LZH extension and the second gives ZIP. FD and
            ' the specified folder both use CSV.
            If TRANSMISSION_ITEM1.Equals(icmb_Transmission.SelectedValue) Then
                Return CommonConst.LZH_FILE_EXTENTION
            ElseIf TRANSMISSION_ITEM2.Equals(icmb_Transmission.SelectedValue) Then
                Return CommonConst.ZIP_FILE_EXTENTION
            Else
                Return CommonConst.CSV_FILE_EXTENTION
            End If

        End Function


        ''' <summary>
        ''' 伝送媒体により保存先を取得します
        ''' </summary>
        ''' <returns>保存先</returns>
        ''' <remarks></remarks>
        Private Function GetPath() As String

            ' All three path-box media read ied_FilePath.Text, and only FD reads the drive combo.
            ' A trailing separator depends on what that text contains.
            If TRANSMISSION_ITEM1.Equals(icmb_Transmission.SelectedValue) Or
                   TRANSMISSION_ITEM2.Equals(icmb_Transmission.SelectedValue) Or
                   SPECIFY_FOLDER_ITEM.Equals(icmb_Transmission.SelectedValue) Then
                Return ied_FilePath.Text
            Else
                Return icmb_Drive.Text
            End If

        End Function

        ''' <summary>
        ''' サービス年月を取得する。帳票には交換情報識別番号本体はセットしない（サービス年月の不要な場合はサービス月が作られるため表示させない）
        ''' </summary>
        ''' <param name="targetClaimYear">請求年月TO</param>
        ''' <returns>サービス年月</returns>
        ''' <remarks></remarks>
        Private Function GetServiceMonth(ByVal targetClaimYear As ClaimYear) As String
            ' Only codes "7111" and "7113" carry a service month here. Other codes return an empty
            ' string, and callers substitute a dash for it.
            If targetClaimYear.GetExchangeInfoIdentificationNo().Equals("7111") OrElse targetClaimYear.GetExchangeInfoIdentificationNo().Equals("7113") Then
                Return DateUtil.ToJapaneseMonth(targetClaimYear.GetServiceMonth)
            Else
                Return String.Empty
            End If
        End Function
#End Region

#Region "コントロール操作"

        ''' <summary>
        ''' スプレッドへの選択行の追加を行います
        ''' </summary>
        ''' <param name="spread">スプレッド</param>
        ''' <param name="row">選択する行番号</param>
        ''' <remarks></remarks>
        Private Sub SetSheetViewAddSelection(ByVal spread As FarPoint.Win.Spread.SheetView, ByVal row As Integer)
            ' An empty sheet is left alone, so no row index is applied to a sheet with no rows.
            If 0 <> spread.RowCount Then
                spread.ActiveRowIndex = row
                ' A single cell at column 0 of the row is selected. This is enough to make
                ' SelectionCount nonzero, which DoInvoiceInfoPrint and SetControlCancellationBtn
                ' check.
                spread.AddSelection(row, 0, 1, 1)
            End If
        End Sub

        ''' <summary>
        ''' スプレッドからの選択行の削除を行います
        ''' </summary>
        ''' <param name="spread">スプレッド</param>
        ''' <param name="row">削除する行番号</param>
        ''' <remarks></remarks>
        Private Sub SetSheetViewRemoveSelection(ByVal spread As FarPoint.Win.Spread.SheetView, ByVal row As Integer)
            If 0 <> spread.RowCount Then
                spread.ActiveRowIndex = row
                ' Only the one-cell selection at column 0 is removed. The active row index still
                ' moves to this row.
                spread.RemoveSelection(row, 0, 1, 1)
            End If
        End Sub
#End Region

    End Class

End Namespace
