' Drives the user-selection step of invoice creation on this control: choosing a base date loads
' the available creation styles, care-state codes and insurer numbers, then moves the controls
' into a later input state. Users for the chosen month and style are fetched once into searchUsers
' and re-sorted locally whenever the display order changes. SearchUserList narrows that cached
' list by the stored search conditions into currentUsers, leaving searchUsers intact.
' btn_Settei_Click must run before a user search, because the style number is read from the style
' combo's selected entry. Reset returns every control and stored condition to the starting state.
Imports Business.ControlMaster.TO
Imports Business.Invoice.TO
Imports Business.Ledger.MInsurance.TO
Imports Business.Ledger.MUser.TO
Imports Business.Master.TO

Namespace UI.Invoice
Partial Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

#Region "フィールド"
#End Region

#Region "プロパティ"
#End Region

#Region "パブリックメソッド"
#End Region

#Region "プライベートメソッド"

#Region "フォーム起因"

#End Region

#Region "コンボボックス起因"

#End Region

#Region "データグリッドビュー起因"

#End Region


    ''' <summary>
    ''' [機能]:　初期表示検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateSearchUserList()

        ' The query month comes from the entered date. The style number is the sub-item paired
        ' with the selected style entry, so an entry must be selected; when several styles exist
        ' and the placeholder is still selected, that sub-item is STYLEDISPLAY itself.
        Dim limitDate As String = Util.DateUtil.ToDominicalMonth(Me.idt_Date.JapaneseDate)

        Dim currentIndex As Integer = Me.icmb_Youshiki.SelectedIndex
        Dim currentStyleNo As String = CType(Me.icmb_Youshiki.SubItems(currentIndex), String)

        Dim limitDay As String = Util.DateUtil.ToDominicalDate(Me.idt_Date.JapaneseDate, False)

        ' Index -1 means no display order was chosen (btn_Reset_Click sets it), and it is treated
        ' like order 0.
        Dim currentOrder As Integer = Me.icmb_Hyoji.SelectedIndex
        If currentOrder = -1 Then
            currentOrder = 0
        End If

        Try

            Dim c As Controller.Invoice.InvoiceController = Nothing
            ' The fetched list is cached in searchUsers. Later calls only re-sort it, so the date
            ' and style read above reach the controller only while searchUsers is Nothing.
            If IsNothing(Me.searchUsers) Then
                c = New Controller.Invoice.InvoiceController()

                '帰りの配列
                Dim returnList As System.Collections.IList = New System.Collections.ArrayList()
                Dim list1 As System.Collections.IList = New System.Collections.ArrayList()
                Dim list2 As System.Collections.IList = New System.Collections.ArrayList()
                Dim creationUser As Business.Invoice.TO.CreationUser
                ' Only order 0 is re-sorted here after fetching; for any other order the
                ' controller's list is stored as returned, with the order index passed through to
                ' it.
                If currentOrder = 0 Then
                    'フリガナ値があるもの
                    Dim list As System.Collections.IList = c.GetCreationUserList(limitDate, currentStyleNo, currentOrder)
                    ' Users with a furigana sort by furigana, then insured number, then insurer
                    ' number. For example, A "アイ", B "" and C "カ" end up as A, C, B.
                    list1 = (From obj In list
                                  Where Not CType(obj, Business.Invoice.TO.CreationUser).GetHurigana().Equals(String.Empty)
                                  Order By CType(obj, Business.Invoice.TO.CreationUser).GetHurigana(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuredNo(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuranceNo()
                                  Select obj).ToList()

                    'フリガナ値がないもの
                    list2 = (From obj In list
                                  Where CType(obj, Business.Invoice.TO.CreationUser).GetHurigana().Equals(String.Empty)
                                  Order By CType(obj, Business.Invoice.TO.CreationUser).GetHurigana(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuredNo(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuranceNo()
                                  Select obj).ToList()

                    ' Users without a furigana are appended after all users that have one, so
                    ' blank readings always appear last.
                    For Each creationUser In list2
                        list1.Add(creationUser)
                    Next

                    'ソートされたものをコピー
                    Me.searchUsers = list1

                Else
                    '条件のあるテーブルを探す
                    Me.searchUsers = c.GetCreationUserList(limitDate, currentStyleNo, currentOrder)
                End If
            Else
                'リストのソート
                Dim list1 As System.Collections.IList = New System.Collections.ArrayList()
                Dim list2 As System.Collections.IList = New System.Collections.ArrayList()

                ' Cached-list branch: order 1 sorts by insured number with insurer number as
                ' tie-break, order 2 the reverse, and any other index leaves the current order
                ' unchanged.
                If currentOrder = 0 Then
                    'フリガナ値があるもの
                    list1 = (From obj In searchUsers
                                  Where Not CType(obj, Business.Invoice.TO.CreationUser).GetHurigana().Equals(String.Empty)
                                  Order By CType(obj, Business.Invoice.TO.CreationUser).GetHurigana(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuredNo(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuranceNo()
                                  Select obj).ToList()


                    'フリガナ値がないもの
                    list2 = (From obj In searchUsers
                                  Where CType(obj, Business.Invoice.TO.CreationUser).GetHurigana().Equals(String.Empty)
                                  Order By CType(obj, Business.Invoice.TO.CreationUser).GetHurigana(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuredNo(),
                                  CType(obj, Business.Invoice.TO.CreationUser).GetInsuranceNo()
                                  Select obj).ToList()

                    ' Blank-furigana users again go to the end, matching the first-fetch sort.
                    For Each creationUser As Business.Invoice.TO.CreationUser In list2
                        list1.Add(creationUser)
                    Next

                    'ソートされたものをコピー
                    Me.searchUsers = list1

                ElseIf currentOrder = 1 Then
                    '被保険者番号
                    Me.searchUsers = (From obj In Me.searchUsers
                                           Order By CType(obj, Business.Invoice.TO.CreationUser).GetInsuredNo(),
                                           CType(obj, Business.Invoice.TO.CreationUser).GetInsuranceNo()
                                           Select obj).ToList()
                ElseIf currentOrder = 2 Then
                    '保険者番号
                    Me.searchUsers = (From obj In Me.searchUsers
                                           Order By CType(obj, Business.Invoice.TO.CreationUser).GetInsuranceNo(),
                                           CType(obj, Business.Invoice.TO.CreationUser).GetInsuredNo()
                                           Select obj).ToList()
                End If
            End If

            ' The row count is set to zero before the new count, so the list is re-laid out even
            ' when the new total equals the old one.
            Me.spr_List.RowCount = 0
            Me.spr_List.RowCount = Me.searchUsers.Count
        Catch ex As Business.BusinessException
            ' Only BusinessException is caught; when it is thrown, searchUsers and the grid keep
            ' their previous contents.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub


    ''' <summary>
    ''' [機能]:　初期表示検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchUserList()

        ' SearchUserList filters the cached searchUsers by the stored conditions and stores the
        ' result in currentUsers; it does not touch the grid.
        Dim limitDate As String = Util.DateUtil.ToDominicalMonth(Me.idt_Date.JapaneseDate)

        Dim currentIndex As Integer = Me.icmb_Youshiki.SelectedIndex
        Dim currentStyleNo As String = CType(Me.icmb_Youshiki.SubItems(currentIndex), String)

        'データ列の取得 フィルタリングされていること
        Dim creationUserList As System.Collections.IList = New System.Collections.ArrayList()

        ' The new ArrayList above is discarded, and filtering starts from the cached list itself.
        creationUserList = Me.searchUsers

        '条件が一つでも存在する場合絞込を行う
        If Not "".Equals(Me.searchFurigana) Then
            ' Each condition narrows the output of the previous one, so all conditions set must
            ' match. The furigana condition is a prefix match.
            creationUserList = (From obj In creationUserList
                                     Where CType(obj, CreationUser).GetHurigana().StartsWith(Me.searchFurigana)
                                     Select obj).ToList()
        End If

        ' The insured number is also matched by prefix.
        If Not "".Equals(Me.searchHihokensyaNo) Then
            creationUserList = (From obj In creationUserList
                                     Where CType(obj, CreationUser).GetInsuredNo().StartsWith(Me.searchHihokensyaNo)
                                     Select obj).ToList()
        End If

        If Not "".Equals(Me.searchHokensyaNo) Then
            ' The insurer number is compared by its six characters starting at index 2, so
            ' "12345678" matches "345678". Each insurer number must be at least eight characters
            ' long, or Substring throws.
            creationUserList = (From obj In creationUserList
                                     Where CType(obj, CreationUser).GetInsuranceNo().Substring(2, 6).Equals(Me.searchHokensyaNo)
                                     Select obj).ToList()
        End If


        If Not "".Equals(Me.searchKaigoCondition) Then
            ' The care state must equal the selected code exactly. String.Empty, as set by
            ' SetsSyokika, means no condition.
            creationUserList = (From obj In creationUserList
                                     Where CType(obj, CreationUser).GetUser().GetUserCareState().GetCareStateCode().Equals(Me.searchKaigoCondition)
                                     Select obj).ToList()
        End If


        ' When at least one condition is set, at least one filter above ran, so creationUserList
        ' is a new list and never searchUsers itself.
        If Not "".Equals(Me.searchFurigana) OrElse
           Not "".Equals(Me.searchHihokensyaNo) OrElse
           Not "".Equals(Me.searchHokensyaNo) OrElse
           Not "".Equals(Me.searchKaigoCondition) Then

            ' A previous filtered list is emptied before it is replaced. The identity check keeps
            ' the cached searchUsers from being cleared when currentUsers still points at it.
            If Me.currentUsers IsNot Nothing AndAlso Me.currentUsers IsNot Me.searchUsers Then
                Me.currentUsers.Clear()
            End If
            Me.currentUsers = creationUserList
        Else
            If Me.currentUsers IsNot Nothing AndAlso Me.currentUsers IsNot Me.searchUsers Then
                Me.currentUsers.Clear()
            End If
            ' With no conditions, currentUsers shares the cached list rather than a copy.
            Me.currentUsers = Me.searchUsers
        End If

    End Sub


#Region "コントロールの値変更"

    ''' <summary>
    ''' Validates the base date, loads the style, care-state and insurer combos for it, then enables
    ''' the controls for the next step.
    ''' </summary>
    Private Sub btn_Settei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Settei.Click

        Try

            ' Validation runs before anything is cleared, so a rejected date leaves the existing
            ' combos unchanged.
            UIDataValidator.CheckRequire(Me.idt_Date)
            UIDataValidator.ChackDayOfFuture(Me.idt_Date)
            UIDataValidator.ChackDayOfMinYearsFormer(Me.idt_Date)


            Me.icmb_Youshiki.Clear()

            Dim c As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim list As System.Collections.IList = c.GetAvailableStyleInfo(Util.DateUtil.ToDominicalMonth(Me.idt_Date.JapaneseDate))
            ' If no style is available for the month, the "WKW085" message is shown through the
            ' InvalidDataException handler below.
            If list.Count = 0 Then
                Throw New InvalidDataException("WKW085")
            ElseIf list.Count > 1 Then
                Dim id As IdentificationNo

                ' With several styles, a placeholder entry comes first and uses its own text as
                ' its sub-item, so the user has to pick a real style.
                Dim index As Integer = Me.icmb_Youshiki.Items.Add(STYLEDISPLAY)
                Me.icmb_Youshiki.SubItems.Add(index, STYLEDISPLAY)

                For Each id In list
                    Dim itemIndex As Integer = Me.icmb_Youshiki.Items.Add(id.GetStyleName())
                    Me.icmb_Youshiki.SubItems.Add(itemIndex, id.GetStyleNo())
                Next
                ' The placeholder is selected while the change handler is detached, so selecting
                ' it does not trigger icmb_Youshiki_SelectedIndexChanged.
                RemoveHandler Me.icmb_Youshiki.SelectedIndexChanged, AddressOf Me.icmb_Youshiki_SelectedIndexChanged
                Me.icmb_Youshiki.SelectedIndex = index
                AddHandler Me.icmb_Youshiki.SelectedIndexChanged, AddressOf Me.icmb_Youshiki_SelectedIndexChanged
            Else
                '1件だけの場合
                Dim id As IdentificationNo = CType(list.Item(0), IdentificationNo)

                Dim index As Integer = Me.icmb_Youshiki.Items.Add(id.GetStyleName())
                Me.icmb_Youshiki.SubItems.Add(index, id.GetStyleNo())

                ' With a single style, the selection is made with the handler still attached.
                Me.icmb_Youshiki.SelectedIndex = 0
            End If

            '表示コンボ 状態
            Me.icmb_KaigoCondition.Clear()
            ' The blank first entry, with an empty code, lets the user choose no care-state
            ' condition.
            Dim kingBlankNum As Integer = Me.icmb_KaigoCondition.Items.Add(String.Empty)
            Me.icmb_KaigoCondition.SubItems.Add(kingBlankNum, String.Empty)
            Dim codeList As System.Collections.IList = c.GetCareStates(Me.idt_Date.DominicalDate)
            Dim codeCount As Integer
            For codeCount = 0 To codeList.Count - 1
                Dim num As Integer = Me.icmb_KaigoCondition.Items.Add(CType(codeList.Item(codeCount), CodeName).GetName())
                Me.icmb_KaigoCondition.SubItems.Add(num, CType(codeList.Item(codeCount), CodeName).GetCode())
            Next


            '保険者番号
            Dim controller1 As Controller.Invoice.InvoiceController = New Controller.Invoice.InvoiceController()
            Me.icmb_HokensyaNo.Clear()
            ' The insurer combo also starts with a blank entry, with an empty code, for no
            ' condition.
            Dim embBlankNum As Integer = Me.icmb_HokensyaNo.Items.Add(String.Empty)
            Me.icmb_HokensyaNo.SubItems.Add(embBlankNum, String.Empty)
            Dim embList As IList = New ArrayList
            embList = controller1.GetCreationHokensyanoList(Me.idt_Date.DominicalDate)
            For i = 0 To embList.Count - 1
                Dim emb As Business.Ledger.MInsurance.TO.Insurance = CType(embList(i), Business.Ledger.MInsurance.TO.Insurance)
                ' The entry shows "number:name", while the sub-item holds only the number.
                Dim index As Integer = Me.icmb_HokensyaNo.Items.Add(emb.GetInsuranceNo() & ":" & emb.GetInsuranceName())
                Me.icmb_HokensyaNo.SubItems.Add(index, emb.GetInsuranceNo())
            Next

            Dim maxInsuraceLengh As Integer = 0
            For i = 0 To embList.Count - 1
                Dim ins As Business.Ledger.MInsurance.TO.Insurance = CType(embList(i), Business.Ledger.MInsurance.TO.Insurance)
                If ins.GetInsuranceName.Length > (maxInsuraceLengh) Then
                    ' The width only grows on a strictly longer name, so the longest name wins.
                    ' For example, a 10-character name gives 11 × BASICDETAILCNT + 70.
                    Me.icmb_HokensyaNo.DropDownWidth = (ins.GetInsuranceName.Length + 1) * BASICDETAILCNT + 70
                    maxInsuraceLengh = ins.GetInsuranceName.Length
                End If
            Next

            SetInfo(False)

            ' Several styles give state 1, where a style must be chosen before the list controls
            ' open. A single style, already selected, goes straight to state 2.
            If list.Count > 1 Then
                SetControl(1)
            Else
                SetControl(2)
            End If

            Me.icmb_Youshiki.Focus()

            ' The highlight moves from the date label to the style label, marking style selection
            ' as the current step; btn_Reset_Click swaps it back.
            lbl_Teikyo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Teikyo.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_SakuseiYoushiki.BackColor = Color.Lime
            lbl_SakuseiYoushiki.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)

        Catch ex As InvalidDataException
            ' The message is chosen by the exception's code, and focus moves to the offending
            ' control when the exception names one.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex2 As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex2)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the control to its initial state. SetControl(0) clears the style combo and the grid
    ''' rows and calls SetsSyokika before the remaining resets.
    ''' </summary>
    Private Sub btn_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Reset.Click

        SetControl(0)
        ' This runs after SetControl(0), so it replaces the toolbar focus that SetControl(0) sets.
        Me.ActiveControl = Me.idt_Date
        Me.idt_Date.Focus()
        Me.icmb_Hyoji.SelectedIndex = -1
        SetInfo(False)
        SetsSyokika()
        ' Only currentUsers is dropped here; searchUsers is not reset in this method.
        Me.currentUsers = Nothing

        lbl_Teikyo.BackColor = Color.Lime
        lbl_Teikyo.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)
        lbl_SakuseiYoushiki.BackColor = Color.FromArgb(192, 255, 255)
        lbl_SakuseiYoushiki.Font = New Font("ＭＳ ゴシック", 9.75F)
    End Sub

#End Region

#Region "コントロールへのデータIN/OUT"

#End Region

#Region "その他"


    ''' <summary>
    ''' [機能]　　：値設定前後のコントロールの設定を行う
    ''' </summary>
    ''' <param name="value">コントロールの状態</param>
    ''' <remarks></remarks>
    Private Sub SetControl(ByVal value As Integer)

        ' State 0: before a date is set. State 1: a style must be chosen. State 2: everything is
        ' usable. Any other value only resets the style combo colour.
        Select Case value
            Case 0
                '戻る、値設定ボタン、値設定に伴う値設定までは使える
                Me.tlb_btn_Return.Enabled = True
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.tlb_btn_BatchPrint.Enabled = False
                Me.idt_Date.Enabled = True
                Me.idt_Date.ComboColor = Color.White
                Me.tlb_btn_Reference.Enabled = False

                Me.btn_Settei.Enabled = True
                Me.btn_Reset.Enabled = False

                Me.btn_Settei.Visible = True
                Me.btn_Reset.Visible = False

                ' Focus goes to the toolbar in state 0; btn_Reset_Click overrides it afterwards.
                Me.ActiveControl = Me.tlb_Menu

                Me.icmb_Youshiki.Enabled = False
                Me.icmb_Hyoji.Enabled = False
                '一覧
                Me.gtab_AkasatanaSort.Enabled = False
                Me.spr_List.RowCount = 0

                '1. 作成様式
                Me.icmb_Youshiki.Clear()
                '2. フリガナ
                Me.ipm_Furigana.Enabled = False
                '3. 被保険者番号
                Me.ipm_HihokensyaNo.Enabled = False
                '4. 該当保険者番号
                Me.icmb_HokensyaNo.Enabled = False
                '5. 要介護状態区分
                Me.icmb_KaigoCondition.Enabled = False
                '検索ボタン
                Me.btn_Refine.Enabled = False
                '検索クリアボタン
                Me.btn_Clear.Enabled = False

                '作成様式を値設定前
                '帳票の作成様式
                Me.ied_ServiceKind.Text = String.Empty
                ' Search inputs and stored conditions are cleared together, so a later
                ' SearchUserList call sees no condition.
                SetsSyokika()

            ' The list, display order and toolbar actions stay disabled until a style is chosen.
            ' The search inputs are not changed here.
            Case 1
                Me.tlb_btn_Return.Enabled = True
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.tlb_btn_BatchPrint.Enabled = False
                Me.idt_Date.Enabled = False
                Me.btn_Settei.Enabled = False
                Me.btn_Reset.Enabled = True
                Me.tlb_btn_Reference.Enabled = False

                Me.btn_Settei.Visible = False
                Me.btn_Reset.Visible = True
                Me.icmb_Youshiki.Enabled = True

                Me.ActiveControl = Me.idt_Date

                Me.icmb_Hyoji.Enabled = False
                '一覧
                Me.gtab_AkasatanaSort.Enabled = False

            ' State 2 does not touch the toolbar buttons; they keep whatever state was set before.
            Case 2
                Me.idt_Date.Enabled = False
                Me.btn_Settei.Enabled = False
                Me.btn_Reset.Enabled = True
                Me.btn_Settei.Visible = False
                Me.btn_Reset.Visible = True
                Me.ActiveControl = Me.idt_Date
                Me.icmb_Youshiki.Enabled = True
                Me.icmb_Hyoji.Enabled = True

                '一覧
                Me.gtab_AkasatanaSort.Enabled = True

                '2. フリガナ
                Me.ipm_Furigana.Enabled = True
                '3. 被保険者番号
                Me.ipm_HihokensyaNo.Enabled = True
                '4. 該当保険者番号
                Me.icmb_HokensyaNo.Enabled = True
                '5. 要介護状態区分
                Me.icmb_KaigoCondition.Enabled = True
                '検索ボタン
                Me.btn_Refine.Enabled = True
                '検索クリアボタン
                Me.btn_Clear.Enabled = True
        End Select

        ' This runs for every value, including ones not listed above.
        Call SetComboBoxBackColor(Color.White, Me.icmb_Youshiki)
    End Sub


    '初期設定
    Private Sub SetsSyokika()
        ' Clears both the input controls and the stored conditions that SearchUserList reads.
        ' Resetting the conditions to String.Empty rather than Nothing is what makes the "".Equals
        ' checks treat them as not set.
        Me.ipm_Furigana.Text = String.Empty
        Me.ipm_HihokensyaNo.Text = String.Empty
        Me.icmb_HokensyaNo.SelectedIndex = -1
        Me.icmb_KaigoCondition.SelectedIndex = -1

        ' searchFlag is reset with the conditions.
        Me.searchFlag = False
        Me.searchFurigana = String.Empty
        Me.searchHihokensyaNo = String.Empty
        Me.searchHokensyaNo = String.Empty
        Me.searchKaigoCondition = String.Empty
    End Sub

#End Region

#End Region

End Class

End Namespace
