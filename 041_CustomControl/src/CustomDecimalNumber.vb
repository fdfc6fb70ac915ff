''' <summary>
''' Keeps a numeric field's text in the form of a two-decimal amount with thousands separators, and
''' exposes the parsed amount through Value. The KeyDown handler covers Delete. The KeyPress handler
''' covers digits, the point, Backspace and the clipboard shortcuts. These handlers rewrite Text and
''' then place the caret. Every Text assignment fires CustomNumber_TextChanged, which reparses and
''' reformats the text and refreshes Value, so caret positions are worked out against the
''' reformatted string. Code that must change Text without that reformat detaches
''' CustomNumber_TextChanged first and reattaches it afterwards. While disabled, the background
''' switches to DisabledBackColor and the UserPaint style is turned on, so OnPaint draws the text
''' itself.
''' </summary>
Public Class CustomDecimalNumber

#Region " OnPaint "

    ''' <summary>
    ''' Runs while the UserPaint style is on, which the Invalidated handler sets for the disabled
    ''' state; it draws Text right-aligned and vertically centred in the client area with ForeColor.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim foreCrClr As New SolidBrush(Me.ForeColor)
        Dim _stringFormat As New StringFormat(StringFormatFlags.NoClip)
        with _stringFormat
            .Alignment = StringAlignment.Far       ' Far=右詰め
            .LineAlignment = StringAlignment.Center     ' 垂直位置＝中央
        End with
        
        e.Graphics.DrawString(Me.Text,Me.Font,foreCrClr,Me.ClientRectangle,_stringFormat )
        ' The brush and format are created on every paint, so both are disposed here each time.
        foreCrClr.Dispose()
        _stringFormat.Dispose()
        
    End Sub
#End Region


    ''' <summary>
    ''' Set on Leave and consumed by the next MouseUp, so the click that brings focus back selects
    ''' the whole text.
    ''' </summary>
    Private txtSelectFlg As Boolean = False '選択フラグ
    Private initFlg as boolean = False
    ''' <summary>
    ''' Background used while disabled; the BackColor setter substitutes it for any colour assigned
    ''' while the control is disabled.
    ''' </summary>
    Private _disableBackColor As Color    '"コントロールが無効な場合の背景色"
    Private textValue As Decimal = Nothing
    Private numkeyflg As Boolean = False 'ナンバーキーフラグ


#Region "プロパティ "

    Public ReadOnly Property Value() As Decimal
        Get
            ' Refreshed only by CustomNumber_TextChanged from the reformatted text; it keeps its
            ' last value while that handler is detached.
            Return _textValue
        End Get
    End Property

    Dim _textValue As Decimal

    Private _backcolor As System.Drawing.Color
    ''' <summary>
    ''' While disabled, any assigned colour is replaced by DisabledBackColor before reaching the
    ''' base property; the getter returns the stored field, not the base value.
    ''' </summary>
    Public Property BackColor As System.Drawing.Color
        Get
            '変数に設定されている値を返します
            Return _backcolor
        End Get
        Set(value As System.Drawing.Color)
            If Me.Enabled Then
                _backcolor = value
            Else
                _backcolor = _disableBackColor
            End If

            MyBase.backcolor = _backcolor   'ベースのバックカラープロパティへ
        End Set
    End Property

    <System.ComponentModel.Description("コントロールが無効な場合の背景色を取得または設定します。")>
    <System.ComponentModel.Category("")>
    <System.ComponentModel.DefaultValue("")>
    Public Property DisabledBackColor As System.Drawing.Color
        Get
            Return _disableBackColor    'フィールドを返す
        End Get
        Set(value As Color)
            _disableBackColor = value    'フィールドに値を格納

            ' Applied at once only when disabled; when enabled, the colour is used at the next
            ' switch to disabled.
            If Me.Enabled = False Then  '2019.11.07追加
                backcolor = _disableBackColor '背景色を設定
            End If
        End Set
    End Property
#End Region '"プロパティ "

#Region " KeyDown "
    ''' <summary>
    ''' Handles only Delete, marking it handled and removing characters itself. The case is chosen
    ''' by the caret's distance from the end, where the last three characters are the point and two
    ''' decimals.
    ''' </summary>
    Private Sub CustomNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim intSelStart As Integer = Me.SelectionStart 'マウスカーソル位置
        If e.KeyCode = Keys.Delete Then　 'DELキー処理
            e.Handled = True
            '削除する文字列を選択中の場合(選択した文字列を削除)
            If "" <> Me.SelectedText Then
                '選択した文字列を削除する関数
                selectDelete(intSelStart)
                Exit Sub
            End If
            '末端にカーソルがある時は、何もしない。
            If intSelStart = Len(Me.Text) Then
                Exit Sub
            End If
            Dim StrL As String = String.Empty '文字列左
            Dim StrR As String = String.Empty '文字列右
            Dim NowL As Integer = 0 '文字列長
            ' Caret before the last decimal drops that digit, e.g. "12.34" at 4 becomes "12.3",
            ' which the reformat shows as "12.30".
            If intSelStart = Len(Me.Text) - 1 Then '末尾の１文字手前の場合
                'マウスカーソル手前の文字列を取得
                StrL = Me.Text.Substring(0, intSelStart)
                Me.Text = StrL
                Me.SelectionStart = intSelStart
            ElseIf intSelStart = Len(Me.Text) - 2 Then '末尾の２文字手前の場合
                'マウスカーソル手前の文字列を取得
                StrL = Me.Text.Substring(0, intSelStart)
                'マウスカーソル後ろの文字列を取得
                StrR = Me.Text.Substring(intSelStart + 1)
                '切り出された２つの文字列を結合
                Me.Text = StrL + StrR
                ' In this branch the caret sits before the first decimal, which is removed:
                ' "12.34" at 3 gives "12.4", shown "12.40", with the caret left in place.
                Me.SelectionStart = intSelStart
            ElseIf intSelStart = Len(Me.Text) - 3 Then '末尾の３文字手前の場合
                'マウスカーソル手前の文字列を取得
                StrL = Me.Text.Substring(0, intSelStart)
                'マウスカーソル後ろの文字列を取得
                StrR = Me.Text.Substring(intSelStart + 2)
                '切り出された２つの文字列を結合
                Me.Text = StrL + "." + StrR
                ' Caret before the point keeps the point and removes the first decimal, e.g.
                ' "12.34" at 2 gives "12" + "." + "4", shown "12.40".
                Me.SelectionStart = intSelStart
            Else
                'マウスカーソル手前の文字列を取得
                StrL = Me.Text.Substring(0, intSelStart)
                'マウスカーソル後ろの文字列を取得
                StrR = Me.Text.Substring(intSelStart + 1)
                ' Length before the deletion, used by the caret rule below.
                NowL = Len(Me.Text)
                '切り出された２つの文字列を結合
                Me.Text = StrL + StrR
                ' Deleting the only integer digit of a four-character text such as "5.00" leaves
                ' ".00", reformatted to "0.00"; the caret goes to 1, after the new zero.
                If intSelStart = 0 AndAlso NowL = 4 Then
                    Me.SelectionStart = intSelStart + 1
                Else
                    Me.SelectionStart = intSelStart
                End If
            End If
        End If
    End Sub
#End Region

#Region "バックスペース処理"
    ''' <summary>
    ''' Called from the KeyPress handler with the caret position taken before any change; it removes
    ''' the character left of the caret, with special cases counted from the end of the text.
    ''' </summary>
    Private Sub backSpace(ByVal intSelStart As Integer)
        '削除する文字列を選択中の場合(選択した文字列を削除)
        If "" <> Me.SelectedText Then
            '選択した文字列を削除する関数
            selectDelete(intSelStart)
            Exit Sub
        End If
        '先頭にカーソルがある時は、何もしない。
        If intSelStart = 0 Then
            Exit Sub
        End If
        ' 文字列末尾にポインタが有る時は、以下の処理を行います。
        Dim Aryj() As String  '指定した区切り文字で文字列を分割し、配列に代入
        Dim StringsCursor As Integer = 0
        ' Integer and decimal parts of the comma-free text; Aryj(1) is the decimal part used by
        ' the short-text cases and relies on the text holding a point.
        Aryj = Split(Replace(Me.Text, ",", ""), ".")
        ' Caret at the end drops the last decimal, e.g. "12.34" becomes "12.3", shown "12.30".
        If intSelStart = Len(Me.Text) Then
            Me.Text = Me.Text.Substring(0, Len(Me.Text) - 1)
            Me.SelectionStart = intSelStart - 1
            Exit Sub 'バックスペース処理終了
        End If
        ' Caret before the last character removes the first decimal and keeps the last, e.g.
        ' "12.34" at 4 gives "12.4".
        If intSelStart = Len(Me.Text) - 1 Then
            Me.Text = Me.Text.Substring(0, Len(Me.Text) - 2) + Me.Text.Substring(Len(Me.Text) - 1)
            Me.SelectionStart = intSelStart - 1
            Exit Sub 'バックスペース処理終了
        End If
        '表示桁数最小の時、０固定になる 0.00 0.10 等
        If Len(Me.Text) = 4 Then
            If intSelStart = Len(Me.Text) - 2 OrElse intSelStart = Len(Me.Text) - 3 Then
                If intSelStart = Len(Me.Text) - 2 Then
                    StringsCursor = intSelStart - 2
                Else
                    StringsCursor = intSelStart
                End If

                Me.Text = "0." & Aryj(1)
                Me.SelectionStart = StringsCursor

                Exit Sub 'バックスペース処理終了
            End If
        End If
        '表示桁数最小下一桁の時、０固定になる 0.00 1.00 等
        If Len(Me.Text) = 5 Then
            If intSelStart = Len(Me.Text) - 2 OrElse intSelStart = Len(Me.Text) - 3 Then
                If intSelStart = Len(Me.Text) - 2 Then
                    StringsCursor = intSelStart - 2
                Else
                    StringsCursor = intSelStart - 1
                End If
                Me.Text = Me.Text.Substring(0, 1) & "." & Aryj(1) 'バックスペース実行    
                Me.SelectionStart = StringsCursor
                Exit Sub 'バックスペース処理終了

            End If
        End If
        ' Any other position removes the single character left of the caret, commas and the point
        ' included; the reformat then rebuilds the separators.
        Me.Text = Me.Text.Substring(0, intSelStart - 1) + Me.Text.Substring(intSelStart)
        Me.SelectionStart = intSelStart - 1
    End Sub
#End Region

#Region "選択した文字列を削除する関数"
    ''' <summary>
    ''' Removes the current selection; callers pass SelectionStart, the start of the selection.
    ''' Selecting the whole text resets it to "0.00" with the caret after the point.
    ''' </summary>
    Private Sub selectDelete(ByVal intSelStart As Integer)
        Dim StrL As String = String.Empty '文字列左
        Dim strM As String = String.Empty '削除後の文字列
        Dim xx As Integer = 0

        '選択した文字列全てを削除する場合
        'テキスト内の文字列と、選択した文字列が一致したら
        If Me.SelectedText = Me.Text Then
            '「0.00」表示に戻る
            Me.Text = "0.00"
            Me.SelectionStart = Len(Me.Text) - 2
            Exit Sub 'デリート、選択した文字列を削除処理終了
        End If

        '選択した文字列部分を除き列を再結合
        Dim intSel As Integer = InStr(Me.SelectedText, ".")
        xx = Len(Me.Text)             '削除前の文字列長
        'ピリオドが選択されていないか？
        If intSel <= 0 Then
            '指定した位置に別の文字列を挿入
            StrL = Me.Text.Substring(0, intSelStart) + Me.Text.Substring((intSelStart) + Len(Me.SelectedText))
            ' Commas are stripped before assignment so the TextChanged reformat regroups the
            ' digits.
            strM = Replace(StrL, ",", "")
            Me.Text = strM
            ' Selections starting in the decimals keep the caret at the same distance from the
            ' end.
            If intSelStart = xx - 1 Then
                Me.SelectionStart = Len(Me.Text) - 1
                Exit Sub
            End If
            If intSelStart = xx - 2 Then
                Me.SelectionStart = Len(Me.Text) - 2
                Exit Sub
            End If
            ' Shifts the caret by the length change caused by the reformat. Removing "2" from
            ' "1,234.00" at 2 gives "1,34.00" (7 chars), reformatted "134.00" (6), so the caret
            ' goes to 2 + 6 - 7 = 1, after the "1".
            If intSelStart + Len(Me.Text) - Len(StrL) >= 1 Then
                Me.SelectionStart = intSelStart + Len(Me.Text) - Len(StrL)
                Exit Sub
            End If
            Me.SelectionStart = intSelStart
            Exit Sub
        End If

        '小数点がマウスカーソル直前に来る様に文字列を挿入する
        '指定した位置に別の文字列を挿入
        StrL = Me.Text.Substring(0, intSelStart) + "." + Me.Text.Substring(intSelStart + Len(Me.SelectedText))

        ' A selection spanning the point is replaced by a single point, e.g. "12.34" with "2.3"
        ' selected becomes "1.4", shown "1.40", and the caret lands after the point.
        strM = Replace(StrL, ",", "")
        Me.Text = strM
        Me.SelectionStart = Len(Me.Text) - 2
    End Sub
#End Region

#Region " KeyPress "
    '通常入力の処理
    Private Sub CustomNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Dim intSelStart As Integer = Me.SelectionStart  'マウスカーソル位置
        Dim StrP As String = String.Empty 'キープレス文字１文字
        Dim StrL As String = String.Empty 'マウスカーソル前の文字列
        Dim StrR As String = String.Empty 'マウスカーソル後の文字列
        Dim TextS As String = String.Empty 'Text処理用文字列
        Dim CharNum As Integer = 0 '使用可能文字数

        'ピリオド中にピリオドを打てなくする
        If ".".Equals(CStr(e.KeyChar)) Then
            Me.SelectionStart = Len(Me.Text) - 2
            e.Handled = True
            Exit Sub
        End If
        If ChrW(Keys.Back) = e.KeyChar Then 'バックスペースキーが押された時
            backSpace(intSelStart)
            e.Handled = True
            Exit Sub
        End If
        ' Handled is set first, so a digit that fails the test below is simply dropped.
        If Char.IsDigit(e.KeyChar) Then　'Charが数値かどうか調べる
            e.Handled = True

            ' A digit is accepted only when the caret is not at the very end and either text is
            ' selected, the length is below MaxLength, or the caret is in the decimals. At
            ' MaxLength, a selection of just the point is also refused.
            If ("" <> Me.SelectedText OrElse ((Len(Me.Text) < Me.MaxLength) OrElse (intSelStart >= Len(Me.Text) - 2))) AndAlso ((Len(Me.Text) < Me.MaxLength OrElse Me.SelectedText <> ".")) AndAlso (intSelStart <> Len(Me.Text)) Then
                '文字列を選択しているか、ポインタが小数点前に有る時は、以下の処理で対処します。
                '選択した文字列を削除する関数で小数点の存在を確認し小数点の前であれば小数点以下に文字を追加する
                If InStr(Me.SelectedText, ".") > 0 Then
                    Dim StringsL As String = String.Empty
                    Dim StringsR As String = String.Empty
                    Dim StringsCursor As String = String.Empty
                    StringsL = Me.Text.Substring(0, intSelStart)
                    StringsR = Me.Text.Substring(intSelStart + Len(Me.SelectedText))
                    StringsCursor = StringsL & e.KeyChar & "." & StringsR

                    ' The selection with the point becomes the digit plus a point; the change is
                    ' skipped when the text left of the selection is MaxLength - 3 long. The caret
                    ' ends at Len - 3, just left of the point.
                    If Me.MaxLength - 3 <> Len(StringsL) Then
                        Me.Text = StringsCursor
                        Me.SelectionStart = Len(Me.Text) - 3
                    End If
                    Exit Sub
                End If
                If "" <> Me.SelectedText Then
                    Dim StringsL As String = String.Empty
                    Dim StringsR As String = String.Empty
                    '選択文字列削除
                    StringsL = Me.Text.Substring(0, intSelStart)
                    StringsR = Me.Text.Substring(intSelStart + Len(Me.SelectedText))
                    Me.Text = StringsL & e.KeyChar & StringsR
                    ' The digit replaces the selection and the caret goes one past the selection
                    ' start.
                    Me.SelectionStart = intSelStart + 1
                    Exit Sub
                Else
                    '小数点以上小数点以下追加処理
                    Dim StringsL As String = String.Empty
                    Dim StringsR As String = String.Empty
                    StringsL = Me.Text.Substring(0, intSelStart)
                    StringsR = Me.Text.Substring(intSelStart)
                    '指定した位置に別の文字列を挿入
                    Me.Text = StringsL & e.KeyChar & StringsR
                    Me.SelectionStart = intSelStart + 1
                    Exit Sub
                End If
            End If
            Exit Sub　'ユーザーが押したキーは無効でハンドル済みとなりました
        End If

        ' Ctrl+A leaves Handled False after selecting all.
        If ChrW(1) = e.KeyChar Then 'Ctrl + A 全選択
            Me.SelectAll()
            Exit Sub
        End If


        ' Copy, cut and undo keep Handled False so the base control performs them.
        If ChrW(3) = e.KeyChar Then 'Ctrl + C
            e.Handled = False 'コピーを有効にする
            Exit Sub　'ユーザーが押したキーは
        End If
        If ChrW(22) = e.KeyChar Then 'Ctrl + V
            If Not String.IsNullOrEmpty(Clipboard.GetText()) Then
                '前処理 '値を更新せず表示を変える
                RemoveHandler Me.TextChanged, AddressOf CustomNumber_TextChanged

                ' A zero field is set to "0" and selected with the reformat detached, so the
                ' pasted text replaces it instead of being inserted into "0.00".
                If Me.Text.Equals("0") OrElse Me.Text.Equals("0.00") Then
                    Me.Text = "0"
                    Me.SelectAll()
                End If

                AddHandler Me.TextChanged, AddressOf CustomNumber_TextChanged

                StrR = Clipboard.GetText()

                'クリップボードは半角のみ、他は除外
                For i As Integer = 1 To Len(StrR)
                    StrP = Mid(StrR, i, 1)
                    If Char.IsDigit(StrP) OrElse StrP.Equals(".") OrElse StrP.Equals("．") Then
                        StrP = StrConv(StrP, VbStrConv.Narrow)
                    Else
                        StrP = ""
                    End If
                    StrL += StrP
                Next

                ' For a zero or empty field, a point at position 1 to 3 keeps the string whole. A
                ' later point cuts the whole string to MaxLength - 3 characters, e.g. MaxLength 10
                ' and "1234567.89" (point at 8) gives "1234567". With no point, the string is cut
                ' to MaxLength - 1.
                If Me.Text.Equals("0") OrElse Me.Text.Equals("0.00") OrElse String.IsNullOrEmpty(Me.Text) Then
                    If StrL.Contains(".") Then
                        Dim pCharNum As Integer　'小数点の位置
                        pCharNum = InStr(StrL, ".")
                        Select Case pCharNum
                            Case 1, 2, 3
                                TextS = StrL
                            Case Else
                                CharNum = Me.MaxLength - 3
                                TextS = StrL.Substring(0, Math.Min(CharNum, StrL.Length))
                        End Select
                    Else
                        CharNum = Me.MaxLength - 1
                        If StrL.Length > CharNum Then
                            TextS = StrL.Substring(0, CharNum)
                        Else
                            TextS = StrL
                        End If
                    End If
                Else
                    If String.IsNullOrEmpty(Me.SelectedText) Then
                        ' With no selection the paste is limited to the free room, MaxLength minus
                        ' the current length, never below 0.
                        CharNum = Math.Max(0, Me.MaxLength - Text.Length)
                        If StrL.Length > CharNum Then
                            TextS = StrL.Substring(0, CharNum)
                        Else
                            TextS = StrL
                        End If
                    Else
                        '選択文字
                        Select Case InStr(Me.SelectedText, ".")
                            ' With a selection, the room is MaxLength minus the length plus the
                            ' selection length. The case depends on where the point falls in the
                            ' selection; a selection starting with the point gets a point prefixed
                            ' to the paste.
                            Case 0
                                CharNum = Me.MaxLength - Me.Text.Length + Me.SelectedText.Length
                                If StrL.Length > CharNum Then
                                    TextS = StrL.Substring(0, CharNum)
                                Else
                                    TextS = StrL
                                End If
                            Case 1
                                CharNum = Me.MaxLength - Me.Text.Length + Me.SelectedText.Length
                                If StrL.Length > CharNum Then
                                    TextS = "." & StrL.Substring(0, CharNum)
                                Else
                                    TextS = "." & StrL
                                End If
                            ' Point second in the selection: an over-long paste keeps its first
                            ' two characters. Otherwise a paste whose own point lies past position
                            ' 2 is cut to its first character plus a point.
                            Case 2
                                CharNum = Me.MaxLength - Me.Text.Length + Me.SelectedText.Length
                                If StrL.Length > CharNum Then
                                    TextS = StrL.Substring(0, 2)
                                Else
                                    If InStr(StrL, ".") < 3 Then
                                        TextS = StrL
                                    Else
                                        TextS = StrL.Substring(0, 1) & "."
                                    End If
                                End If
                            ' Point third in the selection: a paste whose own point lies past
                            ' position 3 is cut to its first two characters plus a point;
                            ' otherwise an over-long paste is cut to the room.
                            Case 3
                                CharNum = Me.MaxLength - Me.Text.Length + Me.SelectedText.Length
                                If StrL.Length > CharNum Then
                                    If InStr(StrL, ".") < 4 Then
                                        TextS = StrL.Substring(0, CharNum)
                                    Else
                                        TextS = StrL.Substring(0, 2) & "."

                                    End If
                                Else
                                    If InStr(StrL, ".") < 4 Then
                                        TextS = StrL
                                    Else
                                        TextS = StrL.Substring(0, 2) & "."
                                    End If
                                End If
                            Case Else
                                CharNum = Me.MaxLength - Me.Text.Length + Me.SelectedText.Length
                                If StrL.Length > CharNum Then
                                    ' Point further in: an over-long paste keeps as many
                                    ' characters as precede the point in the selection, then a
                                    ' point.
                                    TextS = StrL.Substring(0, InStr(Me.SelectedText, ".") - 1) & "."
                                Else
                                    TextS = StrL
                                End If
                        End Select

                    End If
                End If

            End If

            ' The filtered text replaces the clipboard content, and leaving Handled False lets the
            ' keystroke through so the base control pastes it; an empty result, including an empty
            ' clipboard, swallows the key.
            If Not String.Empty.Equals(TextS) Then
                Clipboard.SetText(TextS)
            Else
                e.Handled = True
                Exit Sub
            End If
            Exit Sub
        End If
        If ChrW(24) = e.KeyChar Then 'Ctrl + X
            e.Handled = False 'カットを有効にする
            Exit Sub
        End If
        If ChrW(26) = e.KeyChar Then 'Ctrl + Z
            e.Handled = False 'アンドゥを有効にする
            Exit Sub
        End If
        ' Every other character, letters and the minus sign included, is swallowed.
        e.Handled = True 'ユーザーが押したキーは無効でハンドル済みとなります。
    End Sub

#End Region

#Region " MouseDown "
    ''' <summary>
    ''' マウスダウンイベント。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CustomNumber_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            ' A right click leaves an empty ContextMenu attached, replacing any menu with items,
            ' so no menu entries appear; mouse capture is released.
            If Me.ContextMenu Is Nothing OrElse Me.ContextMenu.MenuItems.Count > 0 Then Me.ContextMenu = New ContextMenu
            CType(sender, Control).Capture = False
        End If

    End Sub
#End Region

#Region " Load "
    ''' <summary>
    ''' Handles Invalidated, so it runs on every repaint request, not once at load; each run
    ''' reapplies the fixed style settings and sets UserPaint to match Enabled.
    ''' </summary>
    Private Sub CustomNumber_Load(sender As Object, e As InvalidateEventArgs) Handles Me.Invalidated
        Me.ShortcutsEnabled = True '右クリックのIMEを設定
        Me.ImeMode = ImeMode.Off 'オフ 変換なし

        '個々のコントロール毎にスタイルを設定
        Me.BorderStyle = BorderStyle.Fixed3D
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.TextAlign = HorizontalAlignment.Right
        Me.Cursor = Cursors.IBeam
        '初期化処理
        RemoveHandler Me.TextChanged, AddressOf CustomNumber_TextChanged 'Text更新時イベント用デリゲートを解放
        ' Only the first run forces ForeColor to black, so later ForeColor changes survive
        ' repaints.
        If initFlg = False Then '一度だけ実行
            RemoveHandler Me.TextChanged, AddressOf CustomNumber_TextChanged 'Text更新時イベント用デリゲートを解放
            Me.ForeColor = Color.Black  '文字色初期化
            initFlg = True
        End If

        ' Enabled uses the base control's own drawing; disabled applies DisabledBackColor and
        ' turns on UserPaint so OnPaint draws the text.
        If Me.Enabled = True Then '有効
            ''ハンドラが設定されている場合、UserPaintがTrueに設定されていると、
            ''ここで設定したデフォルトの背景色などがコントロールに適用されないようです。
            ''SystemColors.Windowで初期化されている場合は問題ないようです。
            SetStyle(ControlStyles.UserPaint, False) '有効の時、Paintイベントを発生させない

        Else '無効時の処理
            '有効⇒無効
            backcolor = _disableBackColor
            SetStyle(ControlStyles.UserPaint, True) '無効の時、paintイベントを発生させる

        End If
        AddHandler Me.TextChanged, AddressOf CustomNumber_TextChanged '戻す
    End Sub
#End Region

#Region " MouseUp "
    Private Sub CustomNumber_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' A left button release right after the control lost focus selects all text; any release
        ' clears the flag.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If txtSelectFlg = True Then
                Me.SelectAll() 'マウスアップで全選択
            End If
        End If
        txtSelectFlg = False
    End Sub
#End Region

    Private Sub CustomNumber_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        ' Entering by keyboard or mouse selects the whole text.
        Me.selectAll()
    End Sub

#Region " LostFocus "
    Private Sub CustomNumber_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        ' Val reads the leading number of the comma-free text, so a zero or unparsable text is
        ' reset to "0.00".
        Dim tmpTextValue As Double = Val(Replace(Me.Text, ",", ""))
        If tmpTextValue = 0 Then
            Me.Text = "0.00"
        End If

        txtSelectFlg = True 'フォーカス消失時にフラグをON
    End Sub
#End Region

#Region "EnableChanged"
    ''' <summary>
    ''' Enabling restores the system window background and the base drawing. Disabling applies
    ''' DisabledBackColor and invalidates, which runs the Invalidated handler that turns UserPaint
    ''' on.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)
        If Me.Enabled Then
            backcolor = System.Drawing.SystemColors.Window '規定のback colorを設定
            SetStyle(ControlStyles.UserPaint, False) '有効の時、Paintイベントを発生させない
        Else
            backcolor = _disableBackColor '背景色を設定
            Me.Invalidate()
        End If
    End Sub
#End Region

#Region " TextChanged "

    ''' <summary>
    ''' Text更新イベント。Value更新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub CustomNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Detached first because assigning Text below raises TextChanged again, which would
        ' otherwise re-enter this handler.
        RemoveHandler Me.TextChanged, AddressOf CustomNumber_TextChanged

        ' Commas are removed because ParseAmount does not accept group separators; e.g. "1,2345"
        ' parses to 12345 and is shown "12,345.00".
        Dim strTmp As Decimal = ParseAmount(Replace(Me.Text, ",", ""))
        Me.Text = Format(strTmp, "###,##0.00")
        ' Value is parsed back from the displayed text, so it matches what is shown at two
        ' decimals.
        _textValue = ParseAmount(Replace(Me.Text, ",", ""))

        AddHandler Me.TextChanged, AddressOf CustomNumber_TextChanged
    End Sub

    ''' <summary>
    ''' Parses with the invariant culture, allowing only a decimal point and a leading sign.
    ''' Anything else, such as trailing text, falls back to Val, which takes the leading number or
    ''' 0, e.g. "12abc" gives 12.
    ''' </summary>
    Private Shared Function ParseAmount(ByVal s As String) As Decimal
        Dim amount As Decimal
        If Decimal.TryParse(s, System.Globalization.NumberStyles.AllowDecimalPoint Or System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, amount) Then
            Return amount
        End If
        Return CDec(Val(s))
    End Function
#End Region

End Class
