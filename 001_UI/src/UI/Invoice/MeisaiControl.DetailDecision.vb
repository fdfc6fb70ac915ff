' Holds the detail-confirm logic of the invoice detail control. The confirm button validates
' input, copies the screen values into editDetailInfo, checks the recapitulation length, and then
' adds or updates the detail through styleInvoice. It then redraws the spread grid and resets the
' input area for the next detail. The handler shares state with other parts of the class: isEdit,
' editeRowNo, addressInsuranceNoFlag and optionCondition. SetShisetsuInsurance switches the
' facility insurance checkbox and combo on or off together.
Imports Business.Master.TO
Imports Business.Client.TO
Imports Business.Invoice.TO
Imports Business.Invoice
Imports Business.Master
Imports Business.Client
Imports UI
Imports UI.Invoice.Common

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' A null, empty or "000000" value counts as no facility insurance, so the checkbox and combo
    ''' are disabled and cleared. Any other value enables and checks both, but the combo index comes
    ''' from optionCondition.GetShisetsuInsurance(), not from the argument.
    ''' </summary>
    Private Sub SetShisetsuInsurance(ByVal shisetsuInsurance As String)
        If String.IsNullOrEmpty(shisetsuInsurance) _
        OrElse shisetsuInsurance.Equals("000000") Then
            chk_Jyushothi.Enabled = False
            Me.cmb_ShisetsuInsurance.Enabled = False
            chk_Jyushothi.Checked = False
            cmb_ShisetsuInsurance.SelectedIndex = -1
        Else
            chk_Jyushothi.Enabled = True
            Me.cmb_ShisetsuInsurance.Enabled = True
            chk_Jyushothi.Checked = True
            cmb_ShisetsuInsurance.SelectedIndex = GetShisetsuInsuranceIndex(cmb_ShisetsuInsurance, optionCondition.GetShisetsuInsurance())
        End If
    End Sub

    ''' <summary>
    ''' 明細決定ボタンクリック時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click

        ' Order matters here, because the length check below reads editDetailInfo, which
        ' SetToDetailInfo fills. An exception from any step skips the rest of the steps and goes
        ' to the matching Catch.
        Try
            '入力チェック
            ValidateData()

            '画面データ定型TOセット
            SetToDetailInfo()

            ' A 21-character recapitulation is rejected and a 20-character one is accepted. The
            ' exception carries the control so the Catch can focus it. On success the background
            ' is set back to white to clear an earlier pink.
            If Me.editDetailInfo.GetRecapitulation.Length > 20 Then
                Me.imsk_RecapitulationDate.BackColor = Color.Pink
                Throw New InvalidDataException("WKN153", Me.imsk_RecapitulationDate)
            Else
                Me.imsk_RecapitulationDate.BackColor = Color.White
            End If
            '明細追加・更新ロジックコール
            If (Me.isEdit = True) Then
                ' isEdit chooses whether to replace the edited detail or add a new one.
                Me.styleInvoice.UpdateDetailInfo(Me.editDetailInfo)
            Else
                ' ある場合は回数加算
                Me.styleInvoice.AddDetailInfo(Me.editDetailInfo, True)
            End If

            'SpreadマッピングTOコール
            SetTOtoSpread(True)

            '明細入力エリアの項目をクリア
            ClearInputArea()
            btn_Down.Enabled = False

            ' The combo follows the checkbox state. When addressInsuranceNoFlag is False, the
            ' combo selection is cleared and the checkbox stays disabled.
            Me.cmb_ShisetsuInsurance.Enabled = Me.chk_Jyushothi.Checked
            SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)
            If Me.addressInsuranceNoFlag = False Then
                cmb_ShisetsuInsurance.SelectedIndex = -1
            End If

            chk_Jyushothi.Enabled = Me.addressInsuranceNoFlag
            btn_RetrievalButton.Enabled = True

            '次明細情報の初期設定
            btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞを確定"
            imsk_ServiceCode.Enabled = True
            imsk_ServiceCode.BackColor = Color.White
            lbl_IComment1.Text = String.Empty
            lbl_Seigen.Text = String.Empty
            lbl_IComment1.Visible = False
            lbl_Seigen.Visible = False

            ' ロウカウントをセットする
            SetRowCount()

            'Spread選択行再設定
            Dim rowCnt As Integer = Me.spr_MeisaiList.RowCount
            ' In edit mode the grid scrolls to editeRowNo and selects it. When adding, it scrolls
            ' to the currently selected row and selects the first cell of the last row.
            If Me.isEdit = True Then
                Me.spr_MeisaiList.FirstDisplayedScrollingRowIndex = Me.editeRowNo
                Me.spr_MeisaiList.Rows(Me.editeRowNo).Cells(0).Selected = True
            Else
                Me.spr_MeisaiList.FirstDisplayedScrollingRowIndex = Me.spr_MeisaiList.SelectedRows(0).Index
                Me.spr_MeisaiList.Rows(Me.spr_MeisaiList.RowCount - 1).Cells(0).Selected = True
            End If
            ' Reset so that the next confirm adds a new detail unless an edit is started again.
            Me.isEdit = False

            ' The header text depends on the first two characters of the service code: "17" or
            ' "67" gives "単位数", and anything else gives "単位".
            If imsk_ServiceCode.Enabled = True Then
                Select Case Microsoft.VisualBasic.Strings.Left(imsk_ServiceCode.Text, 2)
                    Case "17", "67"
                        lbl_IHeader1.Text = "単位数"
                    Case Else
                        lbl_IHeader1.Text = "単位"
                End Select
            End If


            ''redmine#38346
            SetGrp_KihonTekiyoDisplayMode()
            imsk_ServiceCode.Focus()

            ' Restores the header styles: lbl_Header1 is lime and bold, and the other labels are
            ' light cyan and regular.
            lbl_Header1.BackColor = Color.Lime
            lbl_Header1.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)

            lbl_IHeader1.BackColor = Color.FromArgb(192, 255, 255)
            lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_IHeader2.BackColor = Color.FromArgb(192, 255, 255)
            lbl_IHeader2.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_IHeader4.BackColor = Color.FromArgb(192, 255, 255)
            lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_CHeader1.BackColor = Color.FromArgb(192, 255, 255)
            lbl_CHeader1.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_CHeader2.BackColor = Color.FromArgb(192, 255, 255)
            lbl_CHeader2.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_TasyoSitsuReason.BackColor = Color.FromArgb(192, 255, 255)
            lbl_TasyoSitsuReason.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_FukushiCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_FukushiCode.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_IHeader3.BackColor = Color.FromArgb(192, 255, 255)
            lbl_IHeader3.Font = New Font("ＭＳ ゴシック", 9.75F)

            ' The DPC label is highlighted only while its input is enabled.
            If imsk_DpcCode.Enabled = True Then
                lbl_DpcCode.BackColor = Color.Lime
                lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)
            Else
                lbl_DpcCode.BackColor = Color.FromArgb(192, 255, 255)
                lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75F)
            End If

        Catch ex As InvalidDataException
            ' The specific exception types are caught before Exception, so coded validation
            ' messages and warnings are not shown as general errors.
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch tex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(tex)
        Catch exp As Exception
            MessageBoxViewer.ShowErrorDialog(exp)
        End Try

    End Sub

End Class
End Namespace
