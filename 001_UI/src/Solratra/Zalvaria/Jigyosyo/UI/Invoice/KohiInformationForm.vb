' Lets the user pick up to three public-expense entries for an invoice and writes the picks back
' into the invoice's basic information. SetStyleInvoice must be called before the form is shown,
' because it fills the spread, pre-checks rows already saved in BasicInfo, and stores the
' IStyleInvoice that Load, PublicExpense_CheckChanged and the confirm button all read.
' PublicExpense_CheckChanged maps checked rows, in order, to input slots 1 to 3. It enables the
' beneficiary-number and benefit-rate fields for each slot. On confirm, the checked rows plus
' those field values become BasicPublicExpense entries that replace the old ones.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.ComClass

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class KohiInformationForm

    ''' <summary>
    ''' Set by SetStyleInvoice and read by every later handler, so a null here makes Load and the
    ''' event handlers fail.
    ''' </summary>
    Private styleInvoice As IStyleInvoice

    ''' <summary>
    ''' Only SetUserPubliccExpense writes this field; the loops in SetStyleInvoice and
    ''' btn_Kakutei_Click declare locals of the same name and read those instead.
    ''' </summary>
    Private upe As MUser.TO.UserPublicExpense

    ''' <summary>
    ''' Stays False until Load has filled the control arrays, so PublicExpense_CheckChanged returns
    ''' at once if it is raised before then.
    ''' </summary>
    Private eventFlg As Boolean = False

    ''' <summary>
    ''' Declared with upper bound 3, giving indices 0 to 3; only 1 to 3 are filled in Load, so a
    ''' slot number from BasicInfo or a running count can index it directly.
    ''' </summary>
    Private jukyuNoCtrl(3) As GrapeCity.Win.Editors.GcTextBox

    ''' <summary>
    ''' Parallel to jukyuNoCtrl: slot n's benefit-rate field sits at index n.
    ''' </summary>
    Private publicExpenseRateCtrl(3) As GrapeCity.Win.Editors.GcNumber

    ''' <summary>
    ''' ユーザー公費ﾃﾞｰﾀをセットする
    ''' </summary>
    ''' <param name="userPublicExpense">ユーザー公費ﾃﾞｰﾀ</param>
    ''' <remarks></remarks>
    Public Sub SetUserPubliccExpense(ByVal userPublicExpense As MUser.TO.UserPublicExpense)
        ' Stores the argument only; nothing else happens here.
        Me.upe = userPublicExpense
    End Sub

    ''' <summary>
    ''' スタイル領収書をセットする
    ''' </summary>
    ''' <param name="styleInvoice">スタイル領収書</param>
    ''' <remarks></remarks>
    Public Sub SetStyleInvoice(ByVal styleInvoice As Business.Invoice.IStyleInvoice)

        Try
            Me.styleInvoice = styleInvoice
            ' BasicInfo carries the saved selections in slots 1 to 3, which are matched against
            ' the list below to restore check marks.
            Dim info As [TO].BasicInfo = Me.styleInvoice.GetBasicInfo

            Dim upeList As IList = Me.styleInvoice.GetUserPublicExpenseList

            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
            Dim i As Integer

            'スプレッドに表示
            model = Me.spr_KohiSelect_Sheet1.Models.Data
            ' Setting the row count to zero first drops any rows from an earlier call, so the
            ' sheet then holds exactly one row per list entry.
            model.RowCount = 0
            model.RowCount = upeList.Count

            '選択済みの公費の確認位置
            Dim jukyuNosequ As Int16 = 1
            For i = 0 To upeList.Count - 1
                Dim upe As MUser.TO.UserPublicExpense = upeList(i)
                ' Column layout used throughout the form: 0 check mark, 1 law number, 2 short
                ' name, 3 defrayer number, 4 beneficiary number, 5 rate text, 6 own burden, 7 the
                ' UserPublicExpense object itself.
                model.SetValue(i, 1, upe.GetPublicExpense.GetLawNo) '法別番号
                model.SetValue(i, 2, upe.GetPublicExpense.GetName) '公費略称
                model.SetValue(i, 3, upe.GetDefrayerNo) '負担者番号
                model.SetValue(i, 4, upe.GetBeneficiaryNo) '受給者番号
                ' The stored rate is a whole percent, so it is divided by 100 before the percent
                ' format multiplies it back; a rate of 90 gives 0.9, shown as "90%".
                model.SetValue(i, 5, Format(upe.GetBenefitRate / 100, "##0%")) '給付率
                model.SetValue(i, 6, upe.GetOwnBurdenAmount) '本人負担額
                ' Keeping the object in a cell lets the confirm button and
                ' PublicExpense_CheckChanged read its stored values without a second lookup.
                model.SetValue(i, 7, upe) 'ユーザー公費を格納
                '選択された公費をチェック入れる
                For l As Int16 = jukyuNosequ To 3
                    ' A row counts as already selected only when both the law number and the
                    ' defrayer number match a saved slot.
                    If info.GetLawNo(l) = upe.GetPublicExpense.GetLawNo AndAlso _
                        info.GetDefrayerNo(l) = upe.GetDefrayerNo Then
                        model.SetValue(i, 0, True)
                        jukyuNosequ += 1
                        Exit For
                    End If
                Next

            Next

            '先頭行を選択する
            If model.RowCount > 0 Then
                ' Makes row 0 the active row with a one-cell selection, so the sheet opens with a
                ' defined current cell.
                Me.spr_KohiSelect_Sheet1.ActiveRowIndex = 0
                Me.spr_KohiSelect_Sheet1.AddSelection(0, 0, 1, 1)
            End If

            '公費が選択されていない場合
            If info.GetLawNo(1) = "" Then
                '受給者番号の入力フィールドが使用できなくする
                Me.ied_KohiJukyuNo1.Enabled = False
                Me.ied_KohiJukyuNo2.Enabled = False
                Me.ied_KohiJukyuNo3.Enabled = False

                '公費給付率
                Me.inm_KRCKohi1.Enabled = False
                Me.inm_KRCKohi2.Enabled = False
                Me.inm_KRCKohi3.Enabled = False

                '表示されるテキスト初期化
                '受給者番号の表示
                ied_KohiJukyuNo1.Text = ""
                ied_KohiJukyuNo2.Text = ""
                ied_KohiJukyuNo3.Text = ""
                '公費給付率の表示
                inm_KRCKohi1.Text = ""
                inm_KRCKohi2.Text = ""
                inm_KRCKohi3.Text = ""

            End If
        Catch ex As InvalidDataException
            ' 編集チェックエラー
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            ' 業務エラー
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' [公費確定]ボタン実行時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        '色を真っ白にする
        '受給者番号
        Me.ied_KohiJukyuNo1.BackColor = System.Drawing.Color.White
        Me.ied_KohiJukyuNo2.BackColor = System.Drawing.Color.White
        Me.ied_KohiJukyuNo3.BackColor = System.Drawing.Color.White

        '公費給付率
        Me.inm_KRCKohi1.BackColor = System.Drawing.Color.White
        Me.inm_KRCKohi2.BackColor = System.Drawing.Color.White
        Me.inm_KRCKohi3.BackColor = System.Drawing.Color.White

        Try

            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_KohiSelect_Sheet1.Models.Data
            Dim info As [TO].BasicInfo = Me.styleInvoice.GetBasicInfo

            Dim check As Boolean = False

            '生保公費の選択
            Dim existsLifeInsurance As Boolean = False
            Dim kohiCount As Integer = 0
            Dim lifeInsuranceCount As Integer = 0

            'スプレッダー分ループ
            For i As Integer = 0 To Me.spr_KohiSelect_Sheet1.RowCount - 1

                '  チェックが入っている場合
                check = spr_KohiSelect_Sheet1.Cells(i, 0).Value

                If check Then

                    '公費回数のカウント
                    kohiCount += 1
                    '生保公費回数のカウント
                    If spr_KohiSelect_Sheet1.Cells(i, 1).Text.Equals("12") Then
                        existsLifeInsurance = True
                        lifeInsuranceCount += 1
                    End If

                End If

                '選択できる公費の数を超えた場合
                If kohiCount > Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount Then
                    ' The form returns only when the dialog answers OK; any other answer lets the
                    ' loop and the rest of the method continue.
                    If MessageBoxViewer.ShowDialog("N028") = DialogResult.OK Then
                        Exit Sub
                    End If
                End If

            Next

            '生保で、生保公費が選択されていない場合
            If info.GetUser.IsLifeInsurance() AndAlso Not existsLifeInsurance Then
                If MessageBoxViewer.ShowDialog("N040") = DialogResult.OK Then
                    spr_KohiSelect.Focus()
                    Exit Sub
                End If

            End If

            '生保公費複数選択
            If info.GetUser.IsLifeInsurance AndAlso lifeInsuranceCount > 2 Then
                If MessageBoxViewer.ShowDialog("N080") = DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '生保公費が3つ以上選択された場合
            If lifeInsuranceCount >= 3 Then
                If MessageBoxViewer.ShowDialog("N080") = DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '全ての基本公費情報を消す(既にデータが存在してる場合は上書き表示するため)
            info.RemoveBasicPublicExpense()

            'インデックス初期化
            kohiCount = 0

            '公費入力
            'スプレッダシートの行数分ループ
            Dim benefit As Boolean
            Dim benficiaryNo As String
            Dim burdenRate As Int16
            Dim upe As MUser.TO.UserPublicExpense

            For i As Integer = 0 To Me.spr_KohiSelect_Sheet1.RowCount - 1
                ' チェックが入っている場合
                benefit = spr_KohiSelect_Sheet1.Cells(i, 0).Value
                If benefit Then
                    kohiCount += 1
                    upe = spr_KohiSelect_Sheet1.Cells(i, 7).Value

                    '受給者番号設定
                    If Me.jukyuNoCtrl(kohiCount).Enabled Then
                        benficiaryNo = Me.jukyuNoCtrl(kohiCount).Text
                    Else
                        benficiaryNo = upe.GetBeneficiaryNo
                    End If

                    '給付率設定
                    If Me.publicExpenseRateCtrl(kohiCount).Enabled Then
                        burdenRate = Me.publicExpenseRateCtrl(kohiCount).Value
                    Else
                        burdenRate = upe.GetBenefitRate
                    End If

                    '公費データ行内チェック
                    If Me.ied_KohiJukyuNo1.Enabled Then
                        UIDataValidator.CheckRequire(Me.ied_KohiJukyuNo1)
                        InvoiceDataValidator.CheckEdit(Me.ied_KohiJukyuNo1)
                    End If

                    If Me.ied_KohiJukyuNo2.Enabled Then
                        UIDataValidator.CheckRequire(Me.ied_KohiJukyuNo2)
                        InvoiceDataValidator.CheckEdit(Me.ied_KohiJukyuNo2)
                    End If

                    If Me.ied_KohiJukyuNo3.Enabled Then
                        UIDataValidator.CheckRequire(Me.ied_KohiJukyuNo3)
                        InvoiceDataValidator.CheckEdit(Me.ied_KohiJukyuNo3)
                    End If

                    If Me.inm_KRCKohi1.Enabled Then
                        UIDataValidator.CheckRequire(Me.inm_KRCKohi1)
                        ' Rates outside 1 to 100 raise message code N068 for that field.
                        UIDataValidator.CheckRange(Me.inm_KRCKohi1, 1, 100, "N068")
                    End If

                    If Me.inm_KRCKohi2.Enabled Then
                        UIDataValidator.CheckRequire(Me.inm_KRCKohi2)
                        UIDataValidator.CheckRange(Me.inm_KRCKohi2, 1, 100, "N068")
                    End If

                    If Me.inm_KRCKohi3.Enabled Then
                        UIDataValidator.CheckRequire(Me.inm_KRCKohi3)
                        UIDataValidator.CheckRange(Me.inm_KRCKohi3, 1, 100, "N068")
                    End If

                    Dim bpe As New [TO].BasicPublicExpense(upe.GetPublicExpense.GetLawNo, upe.GetDefrayerNo, benficiaryNo, burdenRate, upe.GetOwnBurdenAmount)
                    info.AddBasicPublicExpense(bpe)
                    ' The info is written back after each added entry, so the invoice holds the
                    ' rebuilt list once the loop ends.
                    Me.styleInvoice.SetBasicInfo(info)
                End If

            Next

            ' Reached only when every check passed; each early exit or exception leaves the form
            ' open.
            Me.Close()

        Catch ex As InvalidDataException
            ' 編集チェックエラー
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            ' 業務エラー
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' [戻る]ボタン実行時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click

        ' Closes without touching BasicInfo, so the invoice keeps whatever it held before the form
        ' opened.
        Me.Close()

    End Sub

    ''' <summary>
    '''  公費画面表示時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub KohiInfomationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fills indices 1 to 3 so slot numbers from BasicInfo and from the running count map
        ' straight to fields.
        jukyuNoCtrl(1) = Me.ied_KohiJukyuNo1
        jukyuNoCtrl(2) = Me.ied_KohiJukyuNo2
        jukyuNoCtrl(3) = Me.ied_KohiJukyuNo3

        publicExpenseRateCtrl(1) = Me.inm_KRCKohi1
        publicExpenseRateCtrl(2) = Me.inm_KRCKohi2
        publicExpenseRateCtrl(3) = Me.inm_KRCKohi3

        ' Must come after the arrays are filled and before the call below, or
        ' PublicExpense_CheckChanged would exit early or find empty array slots.
        Me.eventFlg = True
        'スプレッドシートの状態を整える
        PublicExpense_CheckChanged(sender, e)

        Dim info As [TO].BasicInfo = styleInvoice.GetBasicInfo

        ' 受給者番号・給付率
        For i As Integer = 1 To 3
            If jukyuNoCtrl(i).Enabled Then
                jukyuNoCtrl(i).Text = info.GetBeneficiaryNo(i)
            End If
            If publicExpenseRateCtrl(i).Enabled Then
                publicExpenseRateCtrl(i).Text = info.GetBenefitRate(i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' スプレッドシートのEditModeが変わった時にイベント設定する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KohiSelect_EditModeOn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spr_KohiSelect.EditModeOn
        ' チェックボックスのセルの場合のみ
        If TypeOf spr_KohiSelect.ActiveSheet.GetCellType(spr_KohiSelect.ActiveSheet.ActiveRowIndex _
                                                , spr_KohiSelect.ActiveSheet.ActiveColumnIndex) _
                                                Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
            ' セルが編集(Edit)モードに入った時にCheckChangedイベントにハンドラを割り当てる
            Dim cb As FarPoint.Win.FpCheckBox = spr_KohiSelect.EditingControl
            ' セルの値が変わった時実行（表示・非表示）
            AddHandler cb.CheckChanged, New System.EventHandler(AddressOf Me.PublicExpense_CheckChanged)
        End If
    End Sub

    ''' <summary>
    ''' スプレッドシートのEditModeが終わった時のイベントを抜ける
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KohiSelect_EditModeOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spr_KohiSelect.EditModeOff
        ' チェックボックスのセルの場合のみ
        If TypeOf spr_KohiSelect.ActiveSheet.GetCellType(spr_KohiSelect.ActiveSheet.ActiveRowIndex _
                                        , spr_KohiSelect.ActiveSheet.ActiveColumnIndex) _
                                        Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
            ' ハンドラを外す
            Dim cb As FarPoint.Win.FpCheckBox = spr_KohiSelect.EditingControl
            ' A new delegate to the same method on the same instance matches the one added in
            ' EditModeOn, so removal works.
            RemoveHandler cb.CheckChanged, New System.EventHandler(AddressOf Me.PublicExpense_CheckChanged)
        End If
    End Sub

    ''' <summary>
    ''' スプレッドシート内の公費を表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PublicExpense_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Skips calls made before Load has built the control arrays.
        If Not eventFlg Then
            Exit Sub
        End If

        ' Starts from a clean state: every slot is disabled and blanked, then re-enabled below
        ' only for checked rows.
        For i As Integer = 1 To 3
            '入力項目を使用不可にして、クリアする

            '受給者番号
            jukyuNoCtrl(i).Enabled = False
            jukyuNoCtrl(i).Text = ""
            jukyuNoCtrl(i).BackColor = Color.White

            '公費給付率
            publicExpenseRateCtrl(i).Enabled = False
            publicExpenseRateCtrl(i).Value = Decimal.Zero
            publicExpenseRateCtrl(i).BackColor = Color.White
        Next

        Dim info As [TO].BasicInfo = styleInvoice.GetBasicInfo
        Dim list As IList = styleInvoice.GetUserPublicExpenseList

        Dim kohiCount As Integer = 0

        ' Checked rows fill slots in row order. For example, with rows 1 and 3 checked, row 3
        ' having law number "12", an insurance benefit rate of 70 and a user not flagged 生保: slot
        ' 1 enables only its rate field; slot 2 enables both fields, with its number taken from
        ' row 3.
        For i As Integer = 0 To list.Count - 1
            'チェックが付いていれば有効にする
            If CBool(Me.spr_KohiSelect_Sheet1.Cells(i, 0).Value) AndAlso kohiCount < 3 Then

                kohiCount += 1

                '受給者番号
                If Me.spr_KohiSelect_Sheet1.Cells(i, 1).Text.Equals("12") Then
                    jukyuNoCtrl(kohiCount).Enabled = True
                    jukyuNoCtrl(kohiCount).Text = Me.spr_KohiSelect_Sheet1.Cells(i, 4).Text
                End If

                '公費給付率
                '「生保以外」かつ「給付率が90%未満」であるとき
                If info.GetInsureBenefitRate < 90 AndAlso Not info.GetUser.IsLifeInsurance Then
                    publicExpenseRateCtrl(kohiCount).Enabled = True
                    publicExpenseRateCtrl(kohiCount).Value = CType(Me.spr_KohiSelect_Sheet1.Cells(i, 7).Value, MUser.TO.UserPublicExpense).GetBenefitRate()
                Else
                    publicExpenseRateCtrl(kohiCount).Enabled = False
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' -とスペースを不可にする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub inm_KRCKohi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_KRCKohi1.KeyPress, inm_KRCKohi2.KeyPress, inm_KRCKohi3.KeyPress

        ' Suppresses minus and space in the rate fields; all other keys pass through unchanged.
        Dim keyC As String = e.KeyChar.ToString
        Select Case keyC
            Case "-", " "
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' -とスペースを無効にするイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_KohiJukyuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ied_KohiJukyuNo2.KeyPress, ied_KohiJukyuNo1.KeyPress, ied_KohiJukyuNo3.KeyPress

        ' Same filter for the beneficiary-number fields, so minus and space never reach the text.
        Dim keyC As String = e.KeyChar.ToString
        Select Case keyC
            Case "-", " "
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' 公費選択スプレッドシートで、Vキーを押されたら反応しないようにする（貼り付け防止）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KohiSelect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spr_KohiSelect.KeyDown

        ' Compares only the key code, so V is swallowed with or without Ctrl, which also blocks
        ' the paste shortcut.
        If e.KeyCode = Keys.V Then
            e.Handled = True
        End If

    End Sub
End Class
End Namespace
