' A user control that shows either an editable combo box or a read-only button, with a ListView
' drop-down listing the rows of a DataTable. BindDataTB fills the ListView and builds one ComboBox
' of cell text per bound column. SetData picks which of those columns form the displayed text,
' joined by Separator. In editable mode each text change arms a 300 ms timer whose tick runs Find,
' which narrows the rows to those whose first bound column starts with the typed text. Opening the
' list enlarges the control to fit it, and HidenLV shrinks it back. _OldIndex and _OldColor record
' the highlighted row so its stripe colour can be restored.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class CustomCmbBoxListView
    ''' <summary>
    ''' The caller must set ComboBoxInfo.Size to the structure's marshalled size before the call;
    ''' Load does this and then uses only the edit-box handle that comes back.
    ''' </summary>
    <DllImport("user32.dll")> _
    Public Shared Function GetComboBoxInfo(ByVal hWnd As IntPtr, _
        ByRef pcbi As ComboBoxInfo) As Boolean
    End Function

    ''' <summary>
    ''' The native call writes into this structure by position, so field order and field sizes must
    ''' stay as they are.
    ''' </summary>
    Public Structure ComboBoxInfo
        Public Size As Integer
        Public RectItem As Rectangle
        Public RectButton As Rectangle
        Public ButtonState As Integer
        Public ComboBoxHandle As IntPtr
        Public EditBoxHandle As IntPtr
        Public ListBoxHandle As IntPtr
    End Structure

    ''' <summary>
    ''' Collapsed height that SizeChanged and HidenLV force whenever the list is closed.
    ''' </summary>
    Private Const CtrlHeight = 23 'コントロールの高さ
    ''' <summary>
    ''' Computed in the Click handler when the list opens; the width is the larger of the ListView
    ''' and the text box, and the height covers both stacked.
    ''' </summary>
    Private NewWidth As Integer 'コントロール拡大時の幅
    Private NewHeight As Integer 'コントロール拡大時の高さ
    ''' <summary>
    ''' Captured by SizeChanged only while the list is closed, so it holds the collapsed width that
    ''' HidenLV and the closing branch restore.
    ''' </summary>
    Private DesignCmbWidth As Integer '設定時コンボボックス幅
    Private _IsShowColumnHeader As Boolean = True 'コントロールのタイトルを表示するか否か
    Private _IsNyuuryoku As Boolean = False 'コントロールの入力可否
    Private _IsShowRowHeader As Boolean = False 'コントロールの行ヘッダーを表示するか否か
    Private _separator As String = ":" '選択されたテキストのセパレータ
    Private _SelectedIndex As Integer = -1 'Indexの指定
    Private _maxItems As Integer = 20 'ListView表示の最大Items数

    Private _CmbBoxDorpDown As Boolean = False 'コンボボックス展開
    Private _ListDataTB As ComboBox 'ListView表示項目を抜粋する検索用ComboBox
    Private _KensakuComboBoxList As Dictionary(Of Integer, ComboBox) 'TextAutoCompleteSource入力項目
    ''' <summary>
    ''' Bound column numbers (1-based) for the displayed text; the array has 11 slots and the first
    ''' 0 ends the list, so SetData accepts at most 11 columns.
    ''' </summary>
    Private _Hyoujikey(10) As Integer
    Private _DefaultColor As Color = System.Drawing.SystemColors.Window  'デフォルト背景色
    ''' <summary>
    ''' Highlight colour for the chosen row; rows with an odd index get the grey stripe colour
    ''' instead of the window colour.
    ''' </summary>
    Private _SelectedColor As Color = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(153, Byte)), Integer), CType((CType(255, Byte)), Integer)) '選択行の背景色
    Private _GusuuGyouColor As Color = Color.FromArgb(CType((CType(224, Byte)), Integer), CType((CType(224, Byte)), Integer), CType((CType(224, Byte)), Integer)) '偶数行の背景色
    ''' <summary>
    ''' _OldIndex is the row currently painted with _SelectedColor (-1 for none), and _OldColor is
    ''' the stripe colour it must get back.
    ''' </summary>
    Private _OldColor As Color = _DefaultColor '以前の行の背景色を記録
    Private _OldIndex As Integer = -1 '以前の行のIndex
    ''' <summary>
    ''' Declared WithEvents so Timer_Tick receives its Tick; Load creates it only in editable mode.
    ''' </summary>
    Friend WithEvents findTimer As Timer
    Private isShow As Boolean

    ''' <summary>
    ''' listNew is the table currently shown, possibly filtered, while listViewData keeps the full
    ''' table that Find filters from.
    ''' </summary>
    Private listNew As DataTable '表示されるDataTable
    ''' <summary>
    ''' 1-based column numbers, so column 1 is DataTable column index 0.
    ''' </summary>
    Private bindColumns() As Integer 'Bind時選択されるカラム
    Private listViewData As DataTable 'CmbBoxList用DataTable

    Public Event SelectTextChanged() 'CmbBox選択文字列が変更されると発生
    Public Event Datachanged(dataTable As DataTable) 'CmbBox選択文字列情報が変更されたし
    Public Event TextClear() 'テキストクリア

    ''' <summary>
    ''' 外部Dll
    ''' </summary>
    <DllImport("msctf.dll", SetLastError:=True, CharSet:=CharSet.Auto)>
    Private Shared Function SetInputScope(ByVal hwnd As IntPtr, ByVal inputscope As IntPtr) As IntPtr

    End Function

    ''' <summary>
    ''' Read only by UpdateLvColRowSetting, so a change takes effect at the next bind or Find.
    ''' </summary>
    <Category("書式"),
     Description("カラム名を表示するかどうかを設定する。"),
     DefaultValue("True")>
    Public Property IsShowColumnHeader() As Boolean
        Get
            Return _IsShowColumnHeader
        End Get
        Set(ByVal value As Boolean)
            _IsShowColumnHeader = value
        End Set
    End Property

    <Category("書式"),
     Description("入力可否を設定します。"),
     DefaultValue("False")>
    Public Property IsNyuuryoku() As Boolean
        Get
            Return _IsNyuuryoku
        End Get
        Set(ByVal value As Boolean)
            ' Exactly one of CmbBox and Button1 is left visible and enabled, and the Text property
            ' reads and writes whichever one that is.
            If Not value Then
                CmbBox.Visible = False
                CmbBox.Enabled = False
                Button1.Visible = True
                Button1.Enabled = True
            Else
                CmbBox.Visible = True
                CmbBox.Enabled = True
                Button1.Visible = False
                Button1.Enabled = False
            End If
            _IsNyuuryoku = value
        End Set
    End Property

    ''' <summary>
    ''' When False, UpdateLvColRowSetting sets the "No" column that holds row numbers to width 0.
    ''' </summary>
    <Category("書式"),
     Description("行ヘッダーを含んでいる列を表示するかどうかを設定する。"),
     DefaultValue("False")>
    Public Property IsShowRowHeader() As Boolean
        Get
            Return _IsShowRowHeader
        End Get
        Set(ByVal value As Boolean)
            _IsShowRowHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Stored on CmbBox, so it limits typing only in editable mode.
    ''' </summary>
    <Category("書式"),
     Description("最大桁数を設定する。"),
     DefaultValue("")>
    Public Property MaxLength() As Integer
        Get
            Return CmbBox.MaxLength
        End Get
        Set(ByVal value As Integer)
            CmbBox.MaxLength = value
        End Set
    End Property

    ''' <summary>
    ''' Placed between column values by SetCommboBox_Text; for example, columns showing "A01" and
    ''' "Apple" with ":" produce "A01:Apple".
    ''' </summary>
    <Category("書式"),
     Description("セパレーターを設定する。"),
     DefaultValue(":")>
    Public Property [Separator]() As String
        Get
            Return _separator
        End Get
        Set(ByVal value As String)
            _separator = value
        End Set
    End Property

    <Category("書式"),
     Description("CustomCmbBoxListViewの表示内容です。"),
     DefaultValue("")>
    Public Overrides Property Text() As String
        Get
            If IsNyuuryoku Then
                Return CmbBox.Text
            Else
                Return Button1.Text
            End If

        End Get
        Set(ByVal value As String)
            If IsNyuuryoku Then
                CmbBox.Text = value
            Else
                Button1.Text = value
            End If

        End Set
    End Property

    ''' <summary>
    ''' The getter reads the ListView's own selection, whereas the setter also updates the internal
    ''' _SelectedIndex used by the Click handler.
    ''' </summary>
    <Category("書式"),
     Description("CustomCmbBoxListViewのIndexです"),
     DefaultValue("")>
    Public Property SelectedIndex() As Integer
        Get
            If Lv.SelectedIndices.Count <> 0 Then
                Return Me.Lv.SelectedIndices(0)
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            ' A value other than -1 must be a valid row of Lv and of every lookup ComboBox.
            ' TextChanged is detached so that writing the text does not start a Find. A value of
            ' -1, or an empty list, clears the selection and both texts.
            If value <> -1 AndAlso Me.Lv.Items.Count > 0 Then
                RemoveHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
                Me.Lv.Items(value).Selected = True
                SetCommboBox_Text(value)
                _SelectedIndex = value
                If IsNyuuryoku Then
                    Me.Width = CmbBox.Width
                    Me.Height = CmbBox.Height
                End If
                AddHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
            Else
                Me.Lv.SelectedItems.Clear()
                _SelectedIndex = -1
                Me.CmbBox.Text = String.Empty
                Me.Button1.Text = String.Empty
            End If

        End Set
    End Property

    ''' <summary>
    ''' Caps the row count that sets the ListView height; more rows than this make the list scroll.
    ''' </summary>
    <Category("書式"),
     Description("ListView表示の最大Items数"),
     DefaultValue("20")>
    Public Property MaxItems() As Integer
        Get
            Return _maxItems
        End Get
        Set(ByVal value As Integer)
            _maxItems = value
        End Set
    End Property

    ''' <summary>
    ''' Places the ListView directly under the text box, so the drop-down appears when the control
    ''' grows downward.
    ''' </summary>
    Private Sub CmbBoxListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lv.Location = New Point(Me.CmbBox.Location.X, Me.CmbBox.Location.Y + CmbBox.Height)
        Me.Lv.GridLines = True
        Me.Lv.View = View.Details
        Me.Lv.Scrollable = True
        If Not _IsNyuuryoku Then
            CmbBox.Visible = False
            CmbBox.Enabled = False
            Button1.Visible = True
            Button1.Enabled = True
        Else
            Me.CmbBox.Visible = True
            Me.CmbBox.Enabled = True
            Me.Button1.Visible = False
            Me.Button1.Enabled = False
            ' Load is the only place the timer is created for editable mode; TextChanged creates
            ' it on demand otherwise.
            Me.findTimer = New Timer()
        End If
        Me.Lv.Clear()

        ' Gets the child edit window of the combo box and applies an input scope to it; Size must
        ' be set first or the call cannot fill the structure.
        Dim cbInfo As New ComboBoxInfo()
        cbInfo.Size = Marshal.SizeOf(cbInfo)
        GetComboBoxInfo(Me.CmbBox.Handle, cbInfo)
        SetInputScope(cbInfo.EditBoxHandle, CType(&H2D, IntPtr))
    End Sub

    ''' <summary>
    ''' While the list is closed, any resize snaps the height to CtrlHeight and stores the width as
    ''' DesignCmbWidth. While it is open, the enlarged size is left alone so it does not overwrite
    ''' the collapsed width. This is why _CmbBoxDorpDown is set before the control is resized.
    ''' </summary>
    Private Sub CustomCmbBoxListView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Not _CmbBoxDorpDown Then
            Me.Height = CtrlHeight
            DesignCmbWidth = Me.Width
            CmbBox.Width = DesignCmbWidth
            Button1.Width = DesignCmbWidth
        End If
    End Sub

    ''' <summary>
    ''' Leaving the control closes the list and restores the highlighted row's stripe colour.
    ''' </summary>
    Private Sub CustomCmbBoxListView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Dim name As String = String.Empty
        CustomCmbBoxListView_LvColorReSet()
        HidenLV()
    End Sub

    ''' <summary>
    ''' Arms leaveClickFlag so that the next left-button MouseUp on the control closes the list;
    ''' removing before adding keeps repeated leaves from stacking AddHandler subscriptions.
    ''' </summary>
    Private Sub ListView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lv.MouseLeave
        leaveClickFlag = True
        RemoveHandler Me.MouseUp, AddressOf CustomNumber_MouseUp
        AddHandler Me.MouseUp, AddressOf CustomNumber_MouseUp
    End Sub

    ''' <summary>
    ''' Set when the mouse leaves the ListView and cleared on every MouseUp.
    ''' </summary>
    Private leaveClickFlag As Boolean = False 'マウスDonwの左クリック
    ''' <summary>
    ''' クリック＆ドラッグの環境依存を避ける
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CustomNumber_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Closes only for a left button after the pointer has left the list; any other release
        ' just disarms the flag.
        If e.Button = MouseButtons.Left AndAlso leaveClickFlag Then
            Dim name As String = String.Empty
            CustomCmbBoxListView_LvColorReSet()
            HidenLV()
        End If
        leaveClickFlag = False
    End Sub

    ''' <summary>
    ''' Public way to close the list and clear the highlight.
    ''' </summary>
    Public Sub SetListViewDisplay()
        Dim name As String = String.Empty
        CustomCmbBoxListView_LvColorReSet()
        HidenLV()
    End Sub

    ''' <summary>
    ''' Toggles the list based on whether it is visible now. The native drop-down is kept closed so
    ''' that only the ListView appears.
    ''' </summary>
    Private Sub CustomCmbBoxListView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBox.Click, Button1.Click
        Dim name As String = String.Empty
        isShow = Not Lv.Visible
        CmbBox.DroppedDown = False

        Call CustomCmbBoxListView_LvColorReSet()

        If isShow Then
            ' Set before the resize below so that SizeChanged keeps the enlarged height instead of
            ' snapping back to CtrlHeight.
            _CmbBoxDorpDown = True
            If Not Lv Is Nothing Then
                If _IsNyuuryoku Then
                    If Not String.Empty.Equals(CmbBox.Text) Then
                        ' Editable mode with a committed selection: Datachanged is raised with the
                        ' full table, the selected row is mapped to its position in the full
                        ' table, and the full table is rebound to undo any filter. With a
                        ' selection but typed text, Find runs at once instead. With empty text
                        ' nothing is selected.
                        If _SelectedIndex <> -1 AndAlso Lv.Items.Count <> 0 Then
                            'CmbBox入力完了状態でのクリック
                            RaiseEvent Datachanged(listViewData) 'CmbBox選択文字列情報が変更されたし

                            '選択されたデータのIndex値を取得
                            CustomCmbBoxListView_GetNewIndex(_SelectedIndex)
                            '検索ステップをクリア
                            BindDataTB(listViewData, bindColumns)
                            SetData(bindColumns)
                            SetListView_Selected(_SelectedIndex)
                        Else
                            'CmbBox入力中クリック（誤入力）
                            Call Find(CmbBox.Text)
                        End If
                    End If
                Else
                    ' Button mode: re-highlights the stored row and refreshes the button text from
                    ' it.
                    If _SelectedIndex <> -1 AndAlso Lv.Items.Count <> 0 Then
                        SetListView_Selected(_SelectedIndex)
                        SetCommboBox_Text(_SelectedIndex)
                    End If
                End If
            End If
            ' The ListView is widened to at least the text box width; for example, a 120-wide box
            ' and a 300-wide list give Width 300 and Height 23 plus the list height. In editable
            ' mode with no rows, the control stays collapsed and the method returns before Lv is
            ' shown.
            If _IsNyuuryoku Then
                If Lv.Items.Count > 0 Then
                    If Me.CmbBox.Width > Lv.Width Then
                        Lv.Width = Me.CmbBox.Width
                    End If
                    NewWidth = IIf(Lv.Width > Me.CmbBox.Width, Lv.Width, Me.Button1.Width)
                    NewHeight = Me.CmbBox.Height + Lv.Height
                Else
                    Me.Height = CmbBox.Height
                    Me.Width = CmbBox.Width
                    Exit Sub
                End If
            Else
                If Me.Button1.Width > Lv.Width Then
                    Lv.Width = Me.Button1.Width
                End If
                NewWidth = IIf(Lv.Width > Me.Button1.Width, Lv.Width, Me.Button1.Width)
                NewHeight = Me.Button1.Height + Lv.Height
            End If
            Me.Width = NewWidth
            Me.Height = NewHeight
        Else
            ' Closing branch: restores the collapsed size and hides the list.
            _CmbBoxDorpDown = False
            Me.Width = DesignCmbWidth
            Me.Height = CmbBox.Height
            HidenLV()
        End If
        Lv.Visible = isShow
    End Sub

    ''' <summary>
    ''' TextChanged is detached while the chosen text is written, so the click does not start a
    ''' Find; it is reattached before the list closes.
    ''' </summary>
    Private Sub ListView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lv.Click
        RemoveHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
        Dim oldSelectedIndex As String = Me._SelectedIndex
        CustomCmbBoxListView_LvColorReSet()

        ' The restore colour follows stripe parity, because odd rows are grey and even rows use
        ' the window colour.
        If Lv.SelectedItems.Count > 0 AndAlso Me.Lv.SelectedItems(0).Index Mod 2 <> 0 Then
            _OldColor = _GusuuGyouColor
        Else
            _OldColor = _DefaultColor
        End If
        If Lv.SelectedItems.Count > 0 Then
            _OldIndex = Lv.SelectedItems(0).Index
            _SelectedIndex = Me.Lv.SelectedItems(0).Index
        End If
        If (_SelectedIndex <> -1) Then
            SetCommboBox_Text(_SelectedIndex)
        End If
        AddHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged

        Call HidenLV()

        ' oldSelectedIndex is a String, so this compares by VB conversion. Events fire only when
        ' the row changed, and editable mode also passes the currently shown, possibly filtered,
        ' table.
        If oldSelectedIndex <> _SelectedIndex Then
            If _IsNyuuryoku Then
                RaiseEvent SelectTextChanged() 'CmbBox選択文字列が変更されると発生
                RaiseEvent Datachanged(listNew) 'CmbBox選択文字列情報が変更されたし
            Else
                RaiseEvent SelectTextChanged() 'CmbBox選択文字列が変更されると発生
            End If


        End If
    End Sub

    ''' <summary>
    ''' Clears the previous highlight before the ListView applies its own click selection.
    ''' </summary>
    Private Sub Lv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lv.MouseDown
        If Not _SelectedIndex = -1 Then CustomCmbBoxListView_LvColorReSet()
    End Sub

    ''' <summary>
    ''' Stores the table as both full and displayed data without touching the ListView; BindDataTB
    ''' is still needed to fill it.
    ''' </summary>
    Public Sub SetDataTable(datatable As DataTable)
        listViewData = datatable
        listNew = datatable
    End Sub

    ''' <summary>
    ''' CmbBoxListView用DataTableをBindする
    ''' </summary>
    ''' <param name="DataTB"></param>
    ''' <param name="scores"></param>
    Public Sub BindDataTB(ByVal DataTB As DataTable, ByVal ParamArray scores() As Integer)
        ' scores are 1-based column numbers. The first table bound while listViewData is empty or
        ' has no rows becomes the full table; later calls from Find pass filtered tables and leave
        ' it unchanged.
        If DataTB Is Nothing Then Exit Sub
        bindColumns = scores
        If IsNothing(listViewData) OrElse listViewData.Rows.Count = 0 Then
            listViewData = DataTB
            listNew = DataTB
        End If
        '列作成
        AddColumnsHeader(DataTB)
        ' Items and lookup ComboBoxes are rebuilt on every bind, so SetData must be called again
        ' to select the display columns.
        Lv.Items.Clear()
        _KensakuComboBoxList = New Dictionary(Of Integer, ComboBox)
        Me._ListDataTB = New ComboBox
        Dim name As String = String.Empty

        Dim col As ComboBox = Nothing 'TextAutoCompleteSource
        Dim intRowIndex As Integer
        Dim intColIndex As Integer

        If DataTB.Rows.Count > 0 Then

            ' The item text is the row number shown in the "No" column, and each DataTable column
            ' follows as a subitem.
            For intRowIndex = 0 To DataTB.Rows.Count - 1
                Dim lvItem As New ListViewItem

                lvItem.SubItems.Clear()
                lvItem.Text = CStr(intRowIndex) '行

                For intColIndex = 0 To DataTB.Columns.Count - 1
                    lvItem.SubItems.Add(DataTB.Rows(intRowIndex)(intColIndex).ToString) 'セル

                Next intColIndex
                Me.Lv.Items.Add(lvItem)
                ' Odd rows get the grey stripe; even rows keep the default background.
                If intRowIndex Mod 2 <> 0 Then
                    Me.Lv.Items(intRowIndex).BackColor = _GusuuGyouColor
                End If
            Next intRowIndex
            ' Each bound column gets a ComboBox holding its cell text in row order, so Items(n)
            ' lines up with Lv.Items(n). A repeated column number makes Dictionary.Add throw, and
            ' a column number of 0 gives index -1.
            For i As Integer = 0 To scores.Length - 1
                col = New ComboBox
                For intRowIndex = 0 To DataTB.Rows.Count - 1
                    col.Items.Add(DataTB.Rows(intRowIndex)(scores(i) - 1).ToString) 'TextAutoCompleteSource
                Next

                _KensakuComboBoxList.Add(scores(i), col)

            Next

            ' Sizing runs only when rows exist; with no rows, the previous columns and size stay
            ' as they were.
            UpdateLvColRowSetting(DataTB)
        Else
            'データがありません。
        End If
    End Sub

    ''' <summary>
    ''' Builds a 30-pixel "No" column followed by one column per DataTable column, titled with its
    ''' Caption; for an empty table it leaves the columns as they were.
    ''' </summary>
    Private Sub AddColumnsHeader(ByVal _DataTB As DataTable)
        If _DataTB.Rows.Count > 0 Then
            Me.Lv.Columns.Clear()
            Me.Lv.Columns.Add("No")
            Me.Lv.Columns.Item(0).Width = 30
            Dim colIndex As Integer
            For colIndex = 0 To _DataTB.Columns.Count - 1

                Me.Lv.Columns.Add(_DataTB.Columns(colIndex).Caption)

            Next colIndex
        Else
            'データがありません
        End If
    End Sub

    ''' <summary>
    ''' Editable mode filters keys, and the typed text is normalised later in TextChanged. Button
    ''' mode treats a typed character as a jump key into the list.
    ''' </summary>
    Private Sub CustomCmbBoxListView_CmbBoxKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbBox.KeyPress, Button1.KeyPress
        Dim findindex As Integer = -1
        If Me.IsNyuuryoku Then
            Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
            ' Ctrl+V and Ctrl+A arrive as control characters 22 and 1 and are swallowed, as is
            ' Enter.
            If e.KeyChar = ChrW(22) OrElse e.KeyChar = ChrW(1) Then ' Ctrl + V、Ctrl + A
                e.Handled = True
                Exit Sub
            End If
            If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : Exit Sub
            ' 文字列を入力。
            Dim text As Char = StrConv(StrConv(CStr(e.KeyChar), VbStrConv.Katakana), VbStrConv.Narrow)

            ' The character is converted to narrow katakana, and it is rejected if Shift_JIS still
            ' needs 2 bytes for it. For example, "あ" becomes "ｱ", which is 1 byte and is kept,
            ' while "漢" stays 2 bytes and is blocked.
            If sjisEnc.GetBytes(text.ToString).Length = 2 Then ''半角チェック
                e.Handled = True
                Exit Sub
            End If

        Else
            ' Clipboard and undo control characters are swallowed, but the key is still used for
            ' the jump search below.
            CustomCmbBoxListView_LvColorReSet()
            If e.KeyChar = ChrW(1) OrElse e.KeyChar = ChrW(3) OrElse e.KeyChar = ChrW(22) OrElse e.KeyChar = ChrW(24) OrElse e.KeyChar = ChrW(26) Then ' Ctrl + A、Ctrl + C、Ctrl + V、Ctrl + X、Ctrl + Z
                e.Handled = True
            End If
            ' FindString returns the first lookup item, case-insensitively, that starts with the
            ' character; the lookup is the first display column, so the index matches a ListView
            ' row.
            If Me._ListDataTB IsNot Nothing Then findindex = Me._ListDataTB.FindString(e.KeyChar)
            If findindex <> -1 Then
                _OldIndex = findindex
                _OldColor = Me.Lv.Items(findindex).BackColor
                _CmbBoxDorpDown = True
                isShow = True
                If Me.Button1.Width > Me.Lv.Width Then
                    Me.Lv.Width = Me.Button1.Width
                End If
                Me.Width = IIf(Me.Lv.Width > Me.Button1.Width, Me.Lv.Width, Me.Button1.Width)
                Me.Height = Me.Button1.Height + Me.Lv.Height
                Me.BringToFront()
                Me.Lv.Items(findindex).Selected = True
                Me.Lv.Items(findindex).BackColor = Me._SelectedColor
                Me.Lv.Items(findindex).EnsureVisible()
                Me.Lv.Visible = True
            Else
                ' With no match the key is swallowed and the open flags are cleared, but the
                ' list's visibility is not changed here.
                _CmbBoxDorpDown = False
                isShow = False
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Back and Delete are suppressed on the button.
    ''' </summary>
    Private Sub CustomCmbBoxListView_Button1KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown
        If e.KeyData = Keys.Back OrElse e.KeyData = Keys.Delete Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Shift+F10, the keyboard shortcut for a context menu, is suppressed in the combo box.
    ''' </summary>
    Private Sub CustomCmbBoxListView_CmbBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBox.KeyDown
        If e.KeyData = (Keys.Shift Or Keys.F10) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' 検索OK
    ''' </summary>
    ''' <param name="findtext"></param>
    ''' <remarks></remarks>
    Private Sub Find(findtext As String)
        ' Requires a prior BindDataTB, so that listViewData and bindColumns are set. Clone copies
        ' only the schema, and matching rows are copied in. For example, codes "100", "110" and
        ' "200" with text "1" keep "100" and "110"; FindStringExact fails, FindString returns 0,
        ' and row 0 is highlighted.
        Dim findindex As Integer = -1
        Call CustomCmbBoxListView_LvColorReSet()

        listNew = listViewData.Clone
        For i As Integer = 0 To listViewData.Rows.Count - 1
            If listViewData.Rows(i)(bindColumns(0) - 1).ToString().StartsWith(findtext) Then
                listNew.ImportRow(listViewData.Rows(i))
            End If
        Next

        BindDataTB(listNew, bindColumns)
        SetData(bindColumns)
        RaiseEvent Datachanged(listNew)

        ' An empty result hides the list, and the lookups that follow then find nothing and
        ' return.
        If listNew.Rows.Count() = 0 Then Call HidenLV()

        ' After the rebind, _ListDataTB holds only the filtered rows, so the index found refers to
        ' the filtered list.
        findindex = _ListDataTB.FindStringExact(findtext)

        If findindex = -1 Then
            Lv.SelectedItems.Clear()
            findindex = _ListDataTB.FindString(findtext)
        End If
        If findindex = -1 Then
            Lv.SelectedItems.Clear()
            Call HidenLV()
            Exit Sub
        End If

        _CmbBoxDorpDown = True
        isShow = True

        ' Resizes for the filtered row count before the control is enlarged to hold it.
        UpdateLvColRowSetting(listNew)
        If Me.CmbBox.Width > Me.Lv.Width Then
            Me.Lv.Width = Me.CmbBox.Width
        End If
        NewWidth = IIf(Me.Lv.Width > Me.CmbBox.Width, Me.Lv.Width, Me.CmbBox.Width)
        Me.Width = NewWidth
        Me.Height = Me.CmbBox.Height + Me.Lv.Height

        Me.BringToFront()
        SetListView_Selected(findindex)
        Lv.Visible = True
    End Sub

    ''' <summary>
    ''' ロード時、列の大きさ、ListViewデータ高さ・幅・文字列の配置を設定する
    ''' </summary>
    ''' <param name="datatatb"></param>
    ''' <remarks></remarks>
    Private Sub UpdateLvColRowSetting(datatatb As DataTable)
        ' Column 0 is zero-width unless IsShowRowHeader is set. Other columns are sized to their
        ' header text, and their widths are summed for the list width.
        Dim allColWidth As Integer = 0
        If Me.IsShowColumnHeader Then
            Lv.HeaderStyle = ColumnHeaderStyle.Nonclickable
        Else
            Lv.HeaderStyle = ColumnHeaderStyle.None
        End If
        If Me.Lv.Columns.Count > 0 Then
            For item As Integer = 0 To Me.Lv.Columns.Count - 1
                If Not Me.IsShowRowHeader AndAlso item = 0 Then
                    Me.Lv.Columns.Item(0).Width = 0
                Else
                    Me.Lv.Columns.Item(item).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                    allColWidth += Me.Lv.Columns.Item(item).Width
                End If
            Next
        End If

        ' Each row is 17 pixels plus 25 for the header. For example, 5 rows give 17*6+25 = 127,
        ' and 30 rows with _maxItems 20 give 17*20+25 = 365. The wider 22-pixel margin applies
        ' when the list has to scroll.
        If datatatb.Rows.Count > _maxItems Then
            Me.Lv.Height = 17 * _maxItems + 25
            Me.Lv.Width = allColWidth + 22
        Else
            Me.Lv.Height = 17 * (datatatb.Rows.Count + 1) + 25
            Me.Lv.Width = allColWidth + 5
        End If

        For item As Integer = 0 To Me.Lv.Columns.Count - 1
            Me.Lv.Columns.Item(item).TextAlign = HorizontalAlignment.Left
        Next
    End Sub
    ''' <summary>
    ''' The flag is cleared before the resize, so SizeChanged treats the control as closed and
    ''' applies CtrlHeight.
    ''' </summary>
    Private Sub HidenLV()
        _CmbBoxDorpDown = False
        Lv.Visible = False
        Me.Width = DesignCmbWidth
        Me.Height = CtrlHeight
    End Sub

    ''' <summary>
    ''' 選択列ReSet
    ''' </summary>
    Private Sub CustomCmbBoxListView_LvColorReSet()
        ' _OldIndex must still be a valid row of the current items; callers reset it before
        ' rebinding where the row count can change.
        If _OldIndex <> -1 Then
            Me.Lv.Items(_OldIndex).BackColor = _OldColor
            _OldIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' 選択された値のIndexを求める
    ''' </summary>
    ''' <param name="oldindex"></param>
    ''' <remarks></remarks>
    Private Sub CustomCmbBoxListView_GetNewIndex(oldindex As Integer)
        ' Called before the full table is rebound, so oldindex refers to the filtered list
        ' currently shown, and the result is that row's position in listViewData.
        Dim cd As String = String.Empty
        Dim name As String = String.Empty
        ' Item text holds the row number, so SubItems(n) is table column n-1. SubItems(1) and (4)
        ' therefore match columns 0 and 3 below; column 3 is used only when the table has it.
        ' Cells are compared by their text. If no row matches, _SelectedIndex keeps its old value.
        cd = Lv.Items(oldindex).SubItems(1).Text
        If Lv.Items(oldindex).SubItems.Count > 4 Then name = Lv.Items(oldindex).SubItems(4).Text
        For i As Integer = 0 To listViewData.Rows.Count - 1
            If cd.Equals(listViewData.Rows(i)(0).ToString()) AndAlso (listViewData.Columns.Count < 4 OrElse name.Equals(listViewData.Rows(i)(3).ToString())) Then
                Me._SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The handler is detached while the text is rewritten as narrow katakana, so the change does
    ''' not re-enter it. The caret is moved to the end because assigning Text moves it.
    ''' </summary>
    Private Sub CustomCmbBoxListView_CmbBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBox.TextChanged
        RemoveHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
        Me.CmbBox.Text = StrConv(StrConv(CmbBox.Text, VbStrConv.Katakana), VbStrConv.Narrow)
        '強制的にカーソルを最後に移動する
        Me.CmbBox.SelectionStart = (Microsoft.VisualBasic.Len(CmbBox.Text))
        AddHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
        ' Any edit discards the committed selection; with no bound data nothing else happens.
        If Not listViewData Is Nothing AndAlso listViewData.Rows.Count <> 0 Then
            _SelectedIndex = -1
            ' Empty text restores the full table, collapses the control and raises TextClear.
            ' Lv.EnsureVisible(0) is safe here because listViewData has rows.
            If Not String.Empty.Equals(CmbBox.Text) Then
                ' Find runs on the next Tick, 300 ms later, rather than on each keystroke.
                ' Timer_Tick disables the timer, so it fires once. findTimer is created here if
                ' IsNyuuryoku was False when the control loaded.
                If findTimer Is Nothing Then findTimer = New Timer()
                findTimer.Enabled = True
                findTimer.Interval = 300
            Else
                'CmbBox内容クリア
                BindDataTB(listViewData, bindColumns)
                SetData(bindColumns)
                Me.Width = Me.CmbBox.Width
                Me.Height = CmbBox.Height
                Me.Lv.Visible = False
                Lv.SelectedItems.Clear()
                CustomCmbBoxListView_LvColorReSet()
                Lv.EnsureVisible(0)
                RaiseEvent TextClear()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Find uses the text as it is at tick time; the timer is then disabled.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findTimer.Tick
        Call Find(CmbBox.Text)
        findTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' CustomCmbBoxListViewをクリアする
    ''' </summary>
    Public Sub Clear()
        ' Lv.Clear removes columns as well as items, so BindDataTB must run again before the list
        ' is shown. The stored full table goes too, so the next BindDataTB stores its table.
        Me.Lv.Clear()
        ' _Hyoujikey is zeroed so SetCommboBox_Text produces nothing until SetData runs again.
        ' TextChanged stays detached while the texts are cleared, so the clear does not rebind or
        ' raise TextClear.
        listViewData = Nothing
        RemoveHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
        Me.CmbBox.Text = String.Empty
        Me.Button1.Text = String.Empty
        If _ListDataTB IsNot Nothing Then Me._ListDataTB.Items.Clear()
        If _KensakuComboBoxList IsNot Nothing Then Me._KensakuComboBoxList.Clear()
        For key As Integer = 0 To _Hyoujikey.Length - 1
            _Hyoujikey(key) = 0
        Next
        If _IsNyuuryoku Then
            Me.Lv.Height = Me.CmbBox.Height
            Me.Lv.Width = Me.CmbBox.Width
        Else
            Me.Lv.Height = Me.Button1.Height
            Me.Lv.Width = Me.Button1.Width
        End If
        Me._SelectedIndex = -1
        _CmbBoxDorpDown = False
        _OldColor = _DefaultColor
        _OldIndex = -1
        isShow = False
        AddHandler CmbBox.TextChanged, AddressOf CustomCmbBoxListView_CmbBoxTextChanged
    End Sub

    ''' <summary>
    ''' CmbBox表示行設置する
    ''' </summary>
    ''' <param name="scores"></param>
    Public Sub SetData(ByVal ParamArray scores() As Integer)
        ' Runs only after a bind has created the lookups. Each number must be a column passed to
        ' BindDataTB, or the Dictionary lookup throws. The first one's lookup becomes _ListDataTB
        ' for Find and the key jump, and the unused slots are zeroed as a terminator.
        If Not _KensakuComboBoxList Is Nothing AndAlso _KensakuComboBoxList.Count > 0 Then
            Me._ListDataTB = New ComboBox
            bindColumns = scores
            Me._ListDataTB = _KensakuComboBoxList.Item(scores(0))

            For i As Integer = 0 To scores.Length - 1
                Me._Hyoujikey(i) = scores(i)
            Next
            For i As Integer = scores.Length To _Hyoujikey.Length - 1
                Me._Hyoujikey(i) = 0
            Next
        End If
    End Sub

    ''' <summary>
    ''' シクレクト値をCmbBoxに設置する
    ''' </summary>
    ''' <param name="index"></param>
    Public Sub SetCommboBox_Text(ByVal index As Integer)
        ' Walks _Hyoujikey up to the first 0, taking Items(index) from each column's lookup. For
        ' example, keys {1, 3} with ":" give "code:name" for that row. Callers in editable mode
        ' detach TextChanged first, because this writes CmbBox.Text.
        Dim text As String = String.Empty
        For i As Integer = 0 To _Hyoujikey.Length - 1
            If Not _Hyoujikey(i) = 0 Then
                If i = 0 Then
                    text = _KensakuComboBoxList.Item(_Hyoujikey(0)).Items(index).ToString()
                Else
                    text = text & Separator & _KensakuComboBoxList.Item(_Hyoujikey(i)).Items(index).ToString()
                End If
            Else
                Exit For
            End If
        Next
        If _IsNyuuryoku Then
            CmbBox.Text = text
            CmbBox.SelectionStart = 0
        Else
            Me.Button1.Text = text
        End If
    End Sub

    ''' <summary>
    ''' 該当行を選択する
    ''' </summary>
    ''' <param name="index"></param>
    Public Sub SetListView_Selected(ByVal index As Integer)
        ' Records the parity colour and index before painting the highlight, so that LvColorReSet
        ' can undo it; index must be a valid row.
        If index Mod 2 <> 0 Then
            _OldColor = _GusuuGyouColor
        Else
            _OldColor = _DefaultColor
        End If
        _OldIndex = index
        Lv.Items(index).Selected = True
        Lv.Items(index).BackColor = _SelectedColor
        Lv.Items(index).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Buttonボタンの描画
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Button1_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles Button1.Paint
        ' Draws a Webdings glyph in the button's ForeColor, in a 17-pixel strip on the right edge
        ' starting 2 pixels down, and disposes the GDI objects afterwards.
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        Dim btn As Button = CType(sender, Button)
        Dim b As Brush = New SolidBrush(btn.ForeColor)
        Dim f As New Drawing.Font("Webdings", 9)

        Dim rect As New Rectangle
        rect.Width = 17
        rect.Height = btn.ClientRectangle.Height - 2
        rect.X = btn.ClientRectangle.Width - rect.Width
        rect.Y = btn.ClientRectangle.Height - rect.Height

        e.Graphics.DrawString("6", f, b, rect, sf)
        b.Dispose()
        f.Dispose()
        sf.Dispose()
    End Sub

    Private Sub CustomCmbBoxListView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CmbBox.MouseDown
        ' On a right press, a new empty ContextMenu replaces the control's menu when there is none
        ' or the current one has items. The combo box then captures the mouse.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            'イベントを横取り
            If Me.ContextMenu Is Nothing OrElse Me.ContextMenu.MenuItems.Count > 0 Then Me.ContextMenu = New System.Windows.Forms.ContextMenu()
            CType(sender, Control).Capture = True
        End If
    End Sub
End Class
