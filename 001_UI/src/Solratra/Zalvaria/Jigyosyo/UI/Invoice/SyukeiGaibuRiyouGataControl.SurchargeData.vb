' Loads an invoice's per-row totals and addition-unit details into this control, shows the
' insurance and three public-expense addition unit counts for the row selected in icmb_Code,
' checks edits and writes them back to the detail objects. SetData is the entry point: it fetches
' totalInfoList and detailInfoList from the IStyleInvoice, resets one tableProcessTotal entry per
' row, then fills the screen through SetDataToControl3, which may recalculate the details, before
' SetSyoguksnMaster snapshots them into masterInfoList. ValidateData12 uses that snapshot as the
' insurance upper bound, stores the inputs through SetInputSyoguDataToTO1 and runs the combination
' check against the invoice. flgScreenInitialize holds one flag per row, so the recalculation runs
' only on a row's first display outside reference mode.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.WInsurance.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class SyukeiGaibuRiyouGataControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "構造体"
        ''' <summary>
        ''' 構造体:Proccess処理用オブジェクト構造体
        ''' </summary>
        ''' <remarks></remarks>
        Structure ProcessTotal
            ''' <summary>
            ''' Stage value for one row; SetData sets it to 0 (AUTO in
            ''' ProcessSyukeiSienGaibuRiyouGata) for every row on each load.
            ''' </summary>
            Dim process As Short
            ''' <summary>
            ''' Set per row in SetData: True for every row in reference mode, False otherwise.
            ''' </summary>
            Dim flgTerminate As Boolean
        End Structure

        ''' <summary>
        ''' Proccess処理の段階（SetControlsEnableValue の process。番号は他の集計画面と同じ）
        ''' </summary>
        Private Enum ProcessSyukeiSienGaibuRiyouGata
            ''' <summary>自動計算前</summary>
            AUTO = 0
            ''' <summary>保険請求額の算定後</summary>
            FIXED = 1
            ''' <summary>公費請求額の補正中</summary>
            REVISES = 2
            ''' <summary>保険利用者負担額の算定後</summary>
            FIXES = 3
            ''' <summary>単位数 補正中</summary>
            SYOGUEVAL = 11
            ''' <summary>単位数 確定後</summary>
            CANCEL = 12
        End Enum
#End Region

#Region "変数"

        '◎サービス日付取得用

        '①帳票最大ページ

        '②TotalInfoオブジェクト(帳票データ)

        '②DetailInfoオブジェクト(帳票データ)

        '②DetailInfoオブジェクト(処理開始前状態)

        '②『Proccess処理用オブジェクト構造体(帳票データ)
        'maxPage個数分

        '現在の画面の実行モード

        '前回の選択行インデックス

        '次ページへムーブのフラグ制御

        '緊急対応フラグ

        'データ初期設定フラグ

#End Region

#Region "コントロール"

#End Region

#Region "入力チェック（複数行）"

        ''' <summary>
        ''' Throws InvalidDataException on the first failing field and paints that field pink, so
        ''' later fields stay unchecked; the bound comes from masterInfoList(0), the snapshot
        ''' SetSyoguksnMaster took for the displayed row, and when that is Nothing no check, store
        ''' or combination test runs.
        ''' </summary>
        Private Sub ValidateData12(ByVal i As Integer)

            Dim currentSyoguksn As DetailInfo
            Dim syogukasanTani As Long
            Dim args(1) As String

            Dim currentTotalinfo As TotalInfo = totalInfoList(i)

            Dim flgCheck As Boolean = True

            ' masterInfoList always holds exactly one entry after SetSyoguksnMaster, so index 0 is
            ' the snapshot of the row shown at load time.
            currentSyoguksn = masterInfoList(0)

            '初期設定では背景色はWhite
            inm_Hoken_KasanTani.BackColor = Color.White

            inm_Kouhi1_KasanTani.BackColor = Color.White

            inm_Kouhi2_KasanTani.BackColor = Color.White

            inm_Kouhi3_KasanTani.BackColor = Color.White

            ' Upper bound for the insurance field: the snapshot unit count, or 0 when there is no
            ' snapshot.
            Dim propertySyogukasanTani As Long = 0

            If Not IsNothing(currentSyoguksn) Then
                propertySyogukasanTani = propertySyogukasanTani + currentSyoguksn.GetServiceUnitage()
            End If

            syogukasanTani = 0
            ' A Nothing Value counts as 0, so an empty insurance field never exceeds the bound.
            If Not IsNothing(inm_Hoken_KasanTani.Value) Then
                syogukasanTani = syogukasanTani + CInt(inm_Hoken_KasanTani.Value)
            End If


            If Not IsNothing(currentSyoguksn) Then

                '各項目を１つずつチェックを行う。-----
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) AndAlso Not propertySyogukasanTani >= syogukasanTani Then
                    '入力値がプロパティを超えている
                    inm_Hoken_KasanTani.BackColor = Color.Pink
                    args(0) = lbl_Hoken_Kasan.Text
                    args(1) = propertySyogukasanTani.ToString("#,##0")
                    ' Example: bound 1200 and input 1500 fails here, passing the label text and
                    ' "1,200" as message arguments.
                    Throw New InvalidDataException("N152", args, inm_Hoken_KasanTani)
                End If

                ' Each public-expense field may not exceed the insurance field; when the insurance
                ' field is empty no public-expense field is compared.
                If Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani.Text) Then
                    If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                        If Not CInt(inm_Hoken_KasanTani.Value) >= CInt(inm_Kouhi1_KasanTani.Value) Then

                            '公費が保険を超えている
                            inm_Kouhi1_KasanTani.BackColor = Color.Pink
                            Throw New InvalidDataException("N052", inm_Kouhi1_KasanTani)
                        End If
                    End If
                End If

                If Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani.Text) Then

                    If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                        If Not CInt(inm_Hoken_KasanTani.Value) >= CInt(inm_Kouhi2_KasanTani.Value) Then
                            inm_Kouhi2_KasanTani.BackColor = Color.Pink
                            Throw New InvalidDataException("N052", inm_Kouhi2_KasanTani)
                        End If

                    End If
                End If

                If Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani.Text) Then
                    If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                        If Not CInt(inm_Hoken_KasanTani.Value) >= CInt(inm_Kouhi3_KasanTani.Value) Then
                            inm_Kouhi3_KasanTani.BackColor = Color.Pink
                            Throw New InvalidDataException("N052", inm_Kouhi3_KasanTani)
                        End If

                    End If

                End If


                ' Runs only after every field passed, so the detail object never receives values
                ' that failed the checks above.
                SetInputSyoguDataToTO1(i)    '入力データをTOへ格納
                ' Reads the values just stored, so it must follow SetInputSyoguDataToTO1; its own
                ' exception propagates out of this method.
                CheckPublicExpenseCombination() ' 公費組み合わせチェック

            End If

        End Sub

#End Region

#Region "TOオブジェクト格納"

        '◎入力データをTOへ格納
        Private Sub SetInputSyoguDataToTO1(ByVal i As Integer)

            ' Writes into detailInfoList(i), the same object later summed into the totals by
            ' UpdateTotalInfoForSyoguksn.
            Dim currentTotalinfo As TotalInfo = totalInfoList(i)
            Dim currentSyoguksn As DetailInfo
            currentSyoguksn = detailInfoList(i)

            If Not IsNothing(currentSyoguksn) Then
                '保険加算単位セット 
                If String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                    currentSyoguksn.SetServiceUnitage(0)
                Else
                    currentSyoguksn.SetServiceUnitage(inm_Hoken_KasanTani.Value)
                End If

                If String.IsNullOrEmpty(inm_Kouhi1_KasanTani.Text) Then
                    ' The second argument selects the public-expense slot, 1 to 3, matching the
                    ' Kouhi1 to Kouhi3 fields.
                    currentSyoguksn.SetPublicExpenseServiceUnitage(0, 1)
                Else
                    currentSyoguksn.SetPublicExpenseServiceUnitage(inm_Kouhi1_KasanTani.Value, 1)
                End If

                If String.IsNullOrEmpty(inm_Kouhi2_KasanTani.Text) Then
                    currentSyoguksn.SetPublicExpenseServiceUnitage(0, 2)
                Else
                    currentSyoguksn.SetPublicExpenseServiceUnitage(inm_Kouhi2_KasanTani.Value, 2)
                End If

                If String.IsNullOrEmpty(inm_Kouhi3_KasanTani.Text) Then
                    currentSyoguksn.SetPublicExpenseServiceUnitage(0, 3)
                Else
                    currentSyoguksn.SetPublicExpenseServiceUnitage(inm_Kouhi3_KasanTani.Value, 3)
                End If

            End If

        End Sub


        '◎処遇改善加算の計算
        Private Sub TradingVolumeForSyoguksn()

            '処遇改善加算を計算する
            Try
                ' Requires styleInvoice to be an OptionStyleInvoice; any exception from the cast
                ' or the calculation is caught and discarded, so the detail list is still reloaded
                ' below.
                Dim OptionStyleInvoice As OptionStyleInvoice = styleInvoice
                OptionStyleInvoice.CalcSyoguksn(totalInfoList)
            Catch ex As Exception
            End Try

            ' Replaces the whole list with the recalculated details from the invoice.
            detailInfoList = styleInvoice.GetDetailInfoListForSyoguksn()

            Dim i As Integer = icmb_Code.SelectedIndex

            '公費組み合わせ変換----------
            TurningExpenseCombination(detailInfoList(i))

        End Sub

#End Region

#Region "データセット"

        '◎フレッシュ再計算
        Private Sub ScreenRefresh()

            '参照モード以外なら、読込モードにする
            If currentMode <> PageMode.Reference Then
                ' Reference mode is kept so a refresh never makes a read-only screen editable.
                currentMode = PageMode.Open '読込
            End If

            ' SetData reruns only when the selected row has a detail object; otherwise the screen
            ' is left as is.
            If Not IsNothing(CType(detailInfoList(icmb_Code.SelectedIndex), DetailInfo)) Then
                SetData(styleInvoice, maxPage)
            End If

        End Sub

#End Region

#Region "帳票へのデータセット"

        '◎処遇改善加算分を合計情報に加減算
        Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)

            Dim detail As DetailInfo
            Dim total As TotalInfo
            Dim i As Integer = 0
            For i = 0 To detailInfoList.Count - 1 Step 1

                detail = detailInfoList(i)

                If Not IsNothing(detail) Then
                    total = totalInfoList(i)

                    If addition Then
                        ' The limit-management-off figure is adjusted only when the invoice
                        ' reports an external service detail.
                        If styleInvoice.ExistsExternalServiceDetail Then
                            total.SetUnitsLimitAmountManagementOff(total.GetUnitsLimitAmountManagementOff() + detail.GetServiceUnitage())
                        End If

                        total.SetTotalUnitage(total.GetTotalUnitage + detail.GetServiceUnitage)
                        ' Each public-expense slot total is adjusted by the detail's unit count
                        ' for the same slot.
                        total.SetPublicExpenseUnitPrice(total.GetPublicExpenseUnitPrice(1) + detail.GetPublicExpenseServiceUnitage(1), 1)
                        total.SetPublicExpenseUnitPrice(total.GetPublicExpenseUnitPrice(2) + detail.GetPublicExpenseServiceUnitage(2), 2)
                        total.SetPublicExpenseUnitPrice(total.GetPublicExpenseUnitPrice(3) + detail.GetPublicExpenseServiceUnitage(3), 3)

                    Else
                        ' Mirror of the addition branch, so a subtraction followed by an addition
                        ' with unchanged details restores the totals.
                        If styleInvoice.ExistsExternalServiceDetail Then
                            total.SetUnitsLimitAmountManagementOff(total.GetUnitsLimitAmountManagementOff() - detail.GetServiceUnitage())
                        End If

                        total.SetTotalUnitage(total.GetTotalUnitage - detail.GetServiceUnitage)
                        total.SetPublicExpenseUnitPrice(total.GetPublicExpenseUnitPrice(1) - detail.GetPublicExpenseServiceUnitage(1), 1)
                        total.SetPublicExpenseUnitPrice(total.GetPublicExpenseUnitPrice(2) - detail.GetPublicExpenseServiceUnitage(2), 2)
                        total.SetPublicExpenseUnitPrice(total.GetPublicExpenseUnitPrice(3) - detail.GetPublicExpenseServiceUnitage(3), 3)
                    End If
                End If
            Next

        End Sub

        '◎帳票状態を格納
        Public Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData

            ' When flgNext is set, the load is skipped: outside reference mode the detail unit
            ' counts are taken back out of the totals, and the message flag is cleared.
            If flgNext Then
                If currentMode <> PageMode.Reference Then
                    UpdateTotalInfoForSyoguksn(False)
                End If
                flgKinkyuMessage = False
                Return

            End If

            '◎サービス日付取得用 StyleInvoiceの格納
            Me.styleInvoice = StyleInvoice

            '①帳票最大ページ
            Me.maxPage = maxPage

            '-------------------------------------------------------------------------------------------------
            If flgScreenInitialize.Count = 0 Then
                '前回の選択行インデックスを初期化
                Me.lastSelectedIndex = 0
            End If
            '-------------------------------------------------------------------------------------------------

            If currentMode = PageMode.Reference Then
                'リストオブジェクトにTOを格納
                '②TotalInfoList
                totalInfoList = StyleInvoice.GetTotalInfoList()

                '②DetailInfoList
                detailInfoList = StyleInvoice.GetDetailInfoListForSyoguksn()

            Else
                'リストオブジェクトにTOを格納
                '②TotalInfoList
                If flgScreenInitialize.Count = 0 Then
                    ' New totals are created only on the first load, while no row flags exist yet;
                    ' later loads reuse the invoice's existing list.
                    totalInfoList = StyleInvoice.CreateTotalInfo()
                Else
                    totalInfoList = StyleInvoice.GetTotalInfoList()
                End If

                '②DetailInfoList
                detailInfoList = StyleInvoice.GetDetailInfoListForSyoguksn()

            End If

            '-------------------------------------------------------------------------------------------------
            If flgScreenInitialize.Count = 0 Then
                ' One True flag per total row marks every row as not yet displayed; the list is
                ' filled only once, so later loads keep each row's flag.
                For indice As Integer = 0 To totalInfoList.Count - 1 Step 1
                    flgScreenInitialize.Add(True)
                Next
            End If
            '-------------------------------------------------------------------------------------------------

            'Proccess処理用の構造体をインスタンス化-----
            'maxPage個数分
            ReDim tableProcessTotal(totalInfoList.Count - 1)

            For index1 As Integer = 0 To totalInfoList.Count - 1 Step 1
                tableProcessTotal(index1).process = 0
                '照会時にはチェック不要
                If currentMode = PageMode.Reference Then
                    tableProcessTotal(index1).flgTerminate = True
                Else
                    tableProcessTotal(index1).flgTerminate = False
                End If

            Next

            '画面クリア
            ClearDisplayData()
            ' The screen is cleared and reset before any data is written, so values from the
            ' previous row do not remain.
            SetInitialControl()


            '3.帳票データ表示-----
            SetDataToControl3(icmb_Code.SelectedIndex)
            '------------------------------
            '---処理開始前の処遇改善加算を格納
            SetSyoguksnMaster(icmb_Code.SelectedIndex)

            ' Fills the remaining screen fields for the selected row.
            SetDataToControl1(icmb_Code.SelectedIndex)


            '各コントロール活性制御-----
            SetControlsEnableValue(0, icmb_Code.SelectedIndex)
            ' The switch control gets the mode and page count after the enable state is set.
            ctrl_ScreenSwitchControl.CurrentMode = currentMode
            ctrl_ScreenSwitchControl.MaxPage = maxPage

            '自動計算が終了していれば終了ボタン活性
            ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()

            '照会モードであれば
            If currentMode = PageMode.Reference Then
                '請求金額等をセット
                SetDataToControl2(icmb_Code.SelectedIndex)
            End If

            '入力エリアにフォーカスをセット
            SetFocasInputArea()

            '処遇改善加算チェック
            CheckSyoguksnService()

            ' Clearing the flag last means the recalculation in SetDataToControl3 runs only on
            ' this row's first load.
            flgScreenInitialize(icmb_Code.SelectedIndex) = False

        End Sub

#End Region


#Region "イベント"


        '<summary>
        ' タブ可視変更
        ''</summary>
        Private Sub ScreenControl_VisibleChanged( _
          ByVal sender As Object, ByVal e As System.EventArgs _
          ) Handles Me.VisibleChanged

            ' The message flag follows visibility; SetData clears it when flgNext is set.
            flgKinkyuMessage = Me.Visible

        End Sub

#End Region

#Region "画面制御"


        ''' <summary>
        ''' Looks up the office service for the selected row's service kind code and the invoice's
        ''' service year-month and returns its IsSyogukaizen flag.
        ''' </summary>
        Private Function IsOfficeSyoguksn() As Boolean


            Dim BasicInfo As BasicInfo = styleInvoice.GetBasicInfo

            Dim currentTotalInfo As TotalInfo = totalInfoList(icmb_Code.SelectedIndex)

            Dim officeCurrent2 As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO.OfficeService

            officeCurrent2 = BasicInfo.GetOffice.GetOfficeService(currentTotalInfo.GetServiceKindCode, BasicInfo.GetServiceYmm)

            Return officeCurrent2.IsSyogukaizen

        End Function


        '3.帳票データ表示
        Private Sub SetDataToControl3(ByVal i As Integer)

            ' The four inputs are cleared and the revise button disabled first, so a
            ' non-qualifying office leaves them empty and disabled.
            Dim total As TotalInfo = Me.totalInfoList(i)

            '画面の項目をクリア
            inm_Hoken_KasanTani.Text = ""
            inm_Kouhi1_KasanTani.Text = ""
            inm_Kouhi2_KasanTani.Text = ""
            inm_Kouhi3_KasanTani.Text = ""

            'ボタンの活性・非活性
            btn_SyGuReviseButton.Enabled = False


            Dim currentBasicInfo As BasicInfo = styleInvoice.GetBasicInfo
            ' The office service is looked up by the row's service kind code and the invoice
            ' year-month, the same key IsOfficeSyoguksn uses.
            Dim office As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO.OfficeService = currentBasicInfo.GetOffice.GetOfficeService(total.GetServiceKindCode, currentBasicInfo.GetServiceYmm)

            '["201504"以降は新しい加算区分を表示]
            If currentBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                lbl_Kasan_Level.Text = office.GetNewSyogukaizenType
            Else
                lbl_Kasan_Level.Text = office.GetSyogukaizenType
            End If


            ' Stops after the label is set, so the unit fields stay empty when the office does not
            ' qualify.
            If Not IsOfficeSyoguksn() Then
                Return
            End If

            '処遇改善加算事業所の場合（初期表示時のみ、処遇改善加算を計算。照会モードでは実行しない）
            If flgScreenInitialize(i) And (currentMode <> PageMode.Reference) Then
                ' Recalculates only on the row's first display outside reference mode, so user
                ' edits are not overwritten when the row is shown again.
                TradingVolumeForSyoguksn()
            End If

            Dim currentDetail As DetailInfo = detailInfoList(i)
            ' The list must hold at least three entries, one per public-expense slot.
            Dim PE_List As IList = styleInvoice.GetUsePublicExpenseServiceList(total.GetServiceKindCode) '使用する公費サービスを取得する

            Dim PE1 As PublicExpenseService = PE_List(0)
            Dim PE2 As PublicExpenseService = PE_List(1)
            Dim PE3 As PublicExpenseService = PE_List(2)

            '請求金額(保険)
            If Not IsNothing(currentDetail) Then
                inm_Hoken_KasanTani.Value = currentDetail.GetServiceUnitage()
            End If


            '公費１
            If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) And PE1.IsDetails Then
                '今計算条件が明細書情報単位の場合
                If Not IsNothing(currentDetail) Then
                    inm_Kouhi1_KasanTani.Value = currentDetail.GetPublicExpenseServiceUnitage(1)
                End If

            End If
            '公費2
            If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) And PE2.IsDetails Then
                '今計算条件が明細書情報単位の場合
                If Not IsNothing(currentDetail) Then
                    inm_Kouhi2_KasanTani.Value = currentDetail.GetPublicExpenseServiceUnitage(2)
                End If
            End If

            '公費3
            If Not IsNothing(styleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) And PE3.IsDetails Then
                '今計算条件が明細書情報単位の場合
                If Not IsNothing(currentDetail) Then
                    inm_Kouhi3_KasanTani.Value = currentDetail.GetPublicExpenseServiceUnitage(3)
                End If
            End If


            ' The revise button is enabled only when the row has a detail object.
            If Not IsNothing(currentDetail) Then
                btn_SyGuReviseButton.Enabled = True
            Else
                btn_SyGuReviseButton.Enabled = False
            End If


        End Sub

        '''' 組み合わせチェック（保険・公費１〜3）
        Private Sub CheckPublicExpenseCombination()

            Dim i As Integer = icmb_Code.SelectedIndex
            Dim syoguksn As DetailInfo = detailInfoList(i)
            ' sumsyoguksn receives a copy of the stored row values, and these copies are passed to the
            ' check.
            Dim sumsyoguksn As New DetailInfo
            Dim propertySyogukasanTani As Long = 0

            Try
                '何のサービスでもないならば
                If IsNothing(syoguksn) Then
                    ' A row without a detail object is skipped without any check or color change.
                    Return
                End If

                propertySyogukasanTani = 0
                If Not IsNothing(syoguksn) Then
                    ' Each figure starts from 0 and adds the stored value, so the copy equals the
                    ' stored values.
                    propertySyogukasanTani = propertySyogukasanTani + syoguksn.GetServiceUnitage
                End If
                sumsyoguksn.SetServiceUnitage(propertySyogukasanTani)

                propertySyogukasanTani = 0
                If Not IsNothing(syoguksn) Then
                    propertySyogukasanTani = propertySyogukasanTani + syoguksn.GetPublicExpenseServiceUnitage(1)
                End If
                sumsyoguksn.SetPublicExpenseServiceUnitage(propertySyogukasanTani, 1)

                propertySyogukasanTani = 0
                If Not IsNothing(syoguksn) Then
                    propertySyogukasanTani = propertySyogukasanTani + syoguksn.GetPublicExpenseServiceUnitage(2)
                End If
                sumsyoguksn.SetPublicExpenseServiceUnitage(propertySyogukasanTani, 2)

                propertySyogukasanTani = 0
                If Not IsNothing(syoguksn) Then
                    propertySyogukasanTani = propertySyogukasanTani + syoguksn.GetPublicExpenseServiceUnitage(3)
                End If
                sumsyoguksn.SetPublicExpenseServiceUnitage(propertySyogukasanTani, 3)

                Dim currentBasicInfo As BasicInfo = styleInvoice.GetBasicInfo
                ' The last argument, 4, is passed unchanged to the invoice's check.
                styleInvoice.CheckPublicExpenseCombination( _
                    currentBasicInfo, _
                    sumsyoguksn.GetServiceUnitage(), _
                    sumsyoguksn.GetPublicExpenseServiceUnitage(1), _
                    sumsyoguksn.GetPublicExpenseServiceUnitage(2), _
                    sumsyoguksn.GetPublicExpenseServiceUnitage(3), _
                    4)

                If Not IsNothing(syoguksn) Then
                    inm_Kouhi1_KasanTani.BackColor = Color.White
                End If
                If Not IsNothing(syoguksn) Then
                    inm_Kouhi2_KasanTani.BackColor = Color.White
                End If
                If Not IsNothing(syoguksn) Then
                    inm_Kouhi3_KasanTani.BackColor = Color.White
                End If
            Catch ex As Exception
                ' Expects the exception's Data entry under key 1 to be a list whose first item is
                ' the slot number; 1, 2 or 3 paints that field pink, any other number leaves the
                ' colors unchanged.
                Dim errorNumber As Integer = CType(ex.Data.Item(1), ArrayList).Item(0)

                If errorNumber = 1 Then
                    If Not IsNothing(syoguksn) Then
                        inm_Kouhi1_KasanTani.BackColor = Color.Pink
                    End If
                ElseIf errorNumber = 2 Then
                    If Not IsNothing(syoguksn) Then
                        inm_Kouhi2_KasanTani.BackColor = Color.Pink
                    End If
                ElseIf errorNumber = 3 Then
                    If Not IsNothing(syoguksn) Then
                        inm_Kouhi3_KasanTani.BackColor = Color.Pink
                    End If
                End If

                ' Rethrown so callers such as ValidateData12 stop and report the error.
                Throw ex
            End Try
        End Sub


        '保険と公費の組み合わせ変換
        Private Sub TurningExpenseCombination(ByRef syoguksn As DetailInfo)
            Try
                '何のサービスでもないならば
                If IsNothing(syoguksn) Then
                    ' Nothing is skipped before the check, so the catch block never dereferences a
                    ' Nothing detail.
                    Return
                End If
                Dim currentBasicInfo As BasicInfo = styleInvoice.GetBasicInfo
                styleInvoice.CheckPublicExpenseCombination( _
                    currentBasicInfo, _
                    syoguksn.GetServiceUnitage(), _
                    syoguksn.GetPublicExpenseServiceUnitage(1), _
                    syoguksn.GetPublicExpenseServiceUnitage(2), _
                    syoguksn.GetPublicExpenseServiceUnitage(3), _
                    4)
            Catch ex As Exception
                ' Item 0 of the list under key 1 is the slot number and item 1 the amount to take
                ' off.
                Dim key As Short = CType(ex.Data.Item(1), IList).Item(0)
                Dim Value As Long = CType(ex.Data.Item(1), IList).Item(1)
                ' Example: slot 2 stored at 100 with a reported amount of 30 becomes 70.
                Dim syogukasanTani As Long = syoguksn.GetPublicExpenseServiceUnitage(key) - Value
                syoguksn.SetPublicExpenseServiceUnitage(syogukasanTani, key)
                ' Saves the adjusted detail back to the invoice so later reads of its detail list
                ' include the change.
                styleInvoice.UpdateDetailInfo(syoguksn)
            Finally


            End Try

        End Sub

#End Region

        '処理開始前の処遇改善加算明細を取得する
        Private Sub SetSyoguksnMaster(ByVal i As Integer)

            Dim detail As DetailInfo = Nothing
            Dim o_DetailInfoList_Before As IList = styleInvoice.GetDetailInfoListForSyoguksn()
            detail = Nothing

            ' The list is reused when it exists, so it holds only the current row's snapshot.
            If Not IsNothing(masterInfoList) Then
                masterInfoList.Clear()
            Else
                'インスタンス化
                masterInfoList = New ArrayList
            End If

            If Not IsNothing(o_DetailInfoList_Before(i)) Then
                ' A copy is made only when the row exists and has a care service; otherwise
                ' Nothing is stored, which makes ValidateData12 skip all checks.
                If Not IsNothing(CType(o_DetailInfoList_Before(i), DetailInfo).GetCareService) Then
                    detail = New DetailInfo

                    detail.SetServiceUnitage(CType(o_DetailInfoList_Before(i), DetailInfo).GetServiceUnitage)
                    '公費編集用-
                    detail.SetPublicExpenseServiceUnitage(CType(o_DetailInfoList_Before(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    detail.SetPublicExpenseServiceUnitage(CType(o_DetailInfoList_Before(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    detail.SetPublicExpenseServiceUnitage(CType(o_DetailInfoList_Before(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)

                End If
            End If

            ' Exactly one entry, possibly Nothing, is always added; ValidateData12 reads it as
            ' index 0.
            masterInfoList.Add(detail)

        End Sub

#Region "再計算値取得"

        ''' <summary>
        ''' Returns True when the selected row has a detail object and the external benefit limit
        ''' value is below the number shown in lbl_GaibuLimitKanriTaisyo; otherwise False.
        ''' </summary>
        Private Function IsReCalcSyoguksn() As Boolean

            Dim i As Integer


            i = icmb_Code.SelectedIndex


            Dim syoguksn As DetailInfo = Nothing
            Dim propertySyogukasanTani As Long = 0

            syoguksn = detailInfoList(i)

            If Not IsNothing(syoguksn) Then


                ' The label text is converted implicitly to Long, so it must hold a number; text
                ' that cannot be converted throws.
                propertySyogukasanTani = lbl_GaibuLimitKanriTaisyo.Text

                ' Example: label 30000 and limit 25000 returns True; equal values return False.
                If CType(inm_GaibuKyufuLimit.Value, Int64) < propertySyogukasanTani Then

                    Return True

                End If


            End If

            Return False

        End Function

#End Region
    End Class

End Namespace
