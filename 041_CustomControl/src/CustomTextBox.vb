' A TextBox that accepts, rejects or rewrites each typed or pasted character according to a format
' code and a space setting, and turns kana into half-width katakana for two formats. KeyPress
' filters single keys. For Ctrl+V it filters the clipboard text, puts the result on the clipboard
' so the base paste inserts it, and keeps the original in beflipboardTxt and beflipboardSetFlg so
' that TextChanged or a queued RestoreClipboard can put it back. OnEnabledChanged and the
' Invalidated handler switch the UserPaint style, so OnPaint draws the text only while the box is
' disabled. The focus and mouse handlers share txtSelectFlg to reselect the whole text on the
' first click after focus returns.
Imports System.ComponentModel
Imports System.Text
Imports Qsec

Public Class CustomTextBox
    Inherits TextBox

    '　キードダウン制御
    Dim txtSelectFlg As Boolean = False
    ''' <summary>
    ''' Format code set through Format; Nothing or empty turns key filtering off. A code picks its
    ''' branch by its length and the letters it contains; for example "A9^IOQ" is six characters
    ''' holding A, 9 and "^IOQ".
    ''' </summary>
    Dim stFormat As String
    ''' <summary>
    ''' Starts as None, the enum's first member, so spaces are rejected until AllowSpace is set.
    ''' </summary>
    Dim stallowspace As DataType
    Dim _disableBackColor As Color = System.Drawing.Color.FromArgb(192, 255, 192)
    Dim hyphen As Boolean = False
    ''' <summary>
    ''' Raised only while the UserPaint style is on, which the Invalidated handler turns on only for
    ''' a disabled box. The text is then drawn in ForeColor at x -1, y 1 over the base painting.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim solidBrush1 As New SolidBrush(Me.ForeColor)
        e.Graphics.DrawString(Me.Text, Me.Font, solidBrush1, -1, 1)
        solidBrush1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on every invalidation and reapplies border, padding, margin and cursor each time. An
    ''' enabled box goes back to native painting; a disabled one gets the disabled back colour and
    ''' user painting.
    ''' </summary>
    Private Sub CustomTextBox_Load(ByVal sender As Object, ByVal e As InvalidateEventArgs) Handles MyBase.Invalidated
        Me.BorderStyle = BorderStyle.Fixed3D
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.Cursor = System.Windows.Forms.Cursors.IBeam
        If Me.Enabled Then
            Me.SetStyle(ControlStyles.UserPaint, False)
        Else
            Me.BackColor = _disableBackColor
            Me.SetStyle(ControlStyles.UserPaint, True)
        End If
    End Sub

    ''' <summary>
    ''' Field used as the paste loop counter, so its last value stays after the loop ends.
    ''' </summary>
    Dim i As Integer = 0
    'ユーザが1つのキーを押すたびに発生するKeyPressイベント
    Private Sub CustomTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Paste state is cleared at the start of every key press, so only a paste in this call can
        ' arm the clipboard restore.
        beflipboardSetFlg = False
        Dim stChar As String = String.Empty
        Dim stResult As String = String.Empty
        Dim tempchar As String = String.Empty
        beflipboardTxt = String.Empty
        Dim sjisEnc As System.Text.Encoding = Encoding.GetEncoding("Shift_JIS")

        ' Spaces follow AllowSpace only and never reach the format checks. Under Both, or when the
        ' space already has the allowed width, the key passes with Handled left False.
        If e.KeyChar Like "[ 　]" Then
            If DataType.None.Equals(stallowspace) Then
                e.Handled = True
                Exit Sub
            End If
            If DataType.Narrow.Equals(stallowspace) Then
                If e.KeyChar = "　" Then
                    e.KeyChar = StrConv(e.KeyChar, VbStrConv.Narrow, 0)
                End If
            ElseIf DataType.Wide.Equals(stallowspace) Then
                If e.KeyChar = " " Then
                    e.KeyChar = StrConv(e.KeyChar, VbStrConv.Wide, 0)
                End If
            End If
        ElseIf e.KeyChar = ChrW(8) Then
            ' Control codes 8 (backspace), 3 (Ctrl+C), 24 (Ctrl+X) and 26 (Ctrl+Z) return before
            ' the format filter, so a format never blocks them; Ctrl+A (1) selects all and 13
            ' (Enter) is swallowed.
            e.Handled = False
            Exit Sub
        ElseIf e.KeyChar = ChrW(1) Then
            SelectAll()
            Exit Sub
        ElseIf e.KeyChar = ChrW(3) Then
            e.Handled = False
            Exit Sub
            '貼り付け（Ctrl（Shift）＋V処理）
        ElseIf e.KeyChar = ChrW(22) Then
            ' An empty clipboard skips this block and leaves the key unhandled.
            If Not "".Equals(Clipboard.GetText()) Then
                tempchar = Clipboard.GetText
                beflipboardTxt = Clipboard.GetText
                ' Each character goes through the same rules as the key path below, but a rejected
                ' one becomes "" instead of blocking the paste. For example, "ab １-" with format
                ' "A9", AllowSpace None and Canhyphen False gives "A", "B", "", "1", "", so the
                ' result is "AB1".
                For i = 1 To Len(tempchar)
                    stChar = Mid(tempchar, i, 1)
                    If stChar Like "[ 　]" Then '空白文字だった場合
                        If DataType.None.Equals(stallowspace) Then
                            stChar = ""
                        ElseIf DataType.Narrow.Equals(stallowspace) Then
                            stChar = StrConv(stChar, VbStrConv.Narrow)
                        ElseIf DataType.Wide.Equals(stallowspace) Then
                            stChar = StrConv(stChar, VbStrConv.Wide)
                        ElseIf DataType.Both.Equals(stallowspace) Then
                            stChar = stChar
                        End If
                    ElseIf "9".Equals(stFormat) Then '数値だった場合
                        If [Char].IsDigit(stChar) Then
                            stChar = StrConv(stChar, VbStrConv.Narrow)
                        Else
                            stChar = ""
                        End If
                    ElseIf "Ｚ".Equals(stFormat) Then '全角だった場合
                        ' Under "Ｚ", characters that pass the check are widened and all others are
                        ' kept unchanged.
                        If CustomTextBox_GetCharacterCode01(stChar) Then
                            stChar = StrConv(stChar, VbStrConv.Wide)
                        End If
                    ElseIf Len(stFormat) = 3 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "a") <> 0 AndAlso InStr(stFormat, "9") <> 0 Then
                        If stChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse [Char].IsDigit(stChar) OrElse (stChar.Equals("-") AndAlso Canhyphen) Then
                            stChar = StrConv(stChar, VbStrConv.Narrow)
                        Else
                            stChar = ""
                        End If
                    ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "9") <> 0 Then
                        If stChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse [Char].IsDigit(stChar) OrElse (stChar.Equals("-") AndAlso Canhyphen) Then
                            stChar = UCase(StrConv(stChar, VbStrConv.Narrow))
                        Else
                            stChar = ""
                        End If
                    ElseIf Len(stFormat) = 6 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "9") <> 0 _
                     AndAlso InStr(stFormat, "^IOQ") <> 0 Then
                        If stChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse [Char].IsDigit(stChar) OrElse (stChar.Equals("-") AndAlso Canhyphen) Then
                            If stChar Like "[IOQioqＩＯＱｉｏｑ]" Then
                                stChar = ""
                            Else
                                stChar = UCase(StrConv(stChar, VbStrConv.Narrow))
                            End If
                        Else
                            stChar = ""
                        End If
                    ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "H") <> 0 AndAlso InStr(stFormat, "Ｚ") <> 0 Then
                        stChar = stChar
                    ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "H") <> 0 AndAlso InStr(stFormat, "K") <> 0 Then '半角フリガナの場合
                        ' A character that passes the check becomes katakana and then narrow. It
                        ' is dropped if it still takes two Shift_JIS bytes, as a kanji does,
                        ' because no half-width form exists for it.
                        If CustomTextBox_GetCharacterCode01(stChar) Then
                            stChar = StrConv(StrConv(stChar, VbStrConv.Katakana), VbStrConv.Narrow)
                            If sjisEnc.GetBytes(stChar.Substring(0, 1)).Length >= 2 Then
                                stChar = ""
                            End If
                        Else
                            stChar = ""
                        End If
                    ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "K") <> 0 Then
                        If stChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" Then
                            stChar = UCase(StrConv(stChar, VbStrConv.Narrow))
                        ElseIf [Char].IsDigit(stChar) Then
                            stChar = ""
                        ElseIf CustomTextBox_GetCharacterCode01(stChar) Then
                            stChar = StrConv(StrConv(stChar, VbStrConv.Katakana), VbStrConv.Narrow)
                            ' Drops ASCII punctuation (codes 33-47, 58-64, 91-96, 123-126) and
                            ' half-width kana punctuation.
                            If Asc(stChar) >= 33 AndAlso Asc(stChar) <= 47 OrElse Asc(stChar) >= 58 AndAlso Asc(stChar) <= 64 OrElse _
                                Asc(stChar) >= 91 AndAlso Asc(stChar) <= 96 OrElse Asc(stChar) >= 123 AndAlso Asc(stChar) <= 126 _
                                OrElse stChar Like "[｢｣､｡･]" Then
                                stChar = ""
                            ElseIf sjisEnc.GetBytes(stChar.Substring(0, 1)).Length >= 2 Then
                                stChar = ""
                            End If
                        Else
                            stChar = ""
                        End If
                    End If
                    stResult += stChar

                Next
                ' A non-empty result replaces the clipboard and Handled stays False, so the base
                ' TextBox pastes the filtered text. The restore is queued with BeginInvoke so it
                ' runs after this message is handled. If every character was dropped, the paste is
                ' suppressed.
                If String.Empty.Equals(stResult) = False Then
                    beflipboardSetFlg = True
                    Clipboard.SetText(stResult)
                    Me.BeginInvoke(New MethodInvoker(AddressOf RestoreClipboard))
                Else
                    e.Handled = True
                End If
                Exit Sub
            End If
        ElseIf e.KeyChar = ChrW(24) Then '切り取り
            e.Handled = False
        ElseIf e.KeyChar = ChrW(26) Then '戻る
            e.Handled = False
        ElseIf e.KeyChar = ChrW(13) Then '戻る
            e.Handled = True
        Else
            ' Handled is set True first, so a key that no branch accepts is rejected, and a
            ' non-empty format that matches no branch rejects every printable key.
            If String.Empty.Equals(stFormat) = False AndAlso stFormat IsNot Nothing Then '書式設定がある場合
                e.Handled = True
                If "9".Equals(stFormat) Then '数値だった場合
                    If [Char].IsDigit(e.KeyChar) Then
                        e.Handled = False
                        e.KeyChar = StrConv(e.KeyChar, VbStrConv.Narrow)
                    End If
                ElseIf "Ｚ".Equals(stFormat) Then '全角だった場合
                    e.Handled = False
                    ' Under "Ｚ" every key is accepted; only characters that pass the check are
                    ' widened.
                    If CustomTextBox_GetCharacterCode01(e.KeyChar) Then
                        e.KeyChar = StrConv(e.KeyChar, VbStrConv.Wide)
                    End If
                ElseIf Len(stFormat) = 3 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "a") <> 0 AndAlso InStr(stFormat, "9") <> 0 Then
                    If (e.KeyChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse [Char].IsDigit(e.KeyChar) OrElse (e.KeyChar Like "[-]" AndAlso Canhyphen)) Then
                        e.Handled = False
                        e.KeyChar = StrConv(e.KeyChar, VbStrConv.Narrow)
                    End If
                ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "9") <> 0 Then
                    If (e.KeyChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse [Char].IsDigit(e.KeyChar) OrElse (e.KeyChar Like "[-]" AndAlso Canhyphen)) Then
                        e.Handled = False
                        e.KeyChar = UCase(StrConv(e.KeyChar, VbStrConv.Narrow))
                    End If
                ElseIf Len(stFormat) = 6 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "9") <> 0 _
                    AndAlso InStr(stFormat, "^IOQ") <> 0 Then
                    If (e.KeyChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse [Char].IsDigit(e.KeyChar) OrElse (e.KeyChar Like "[-]" AndAlso Canhyphen)) Then
                        ' I, O and Q in either case and width are refused under this format even
                        ' though they are letters.
                        If e.KeyChar Like "[IOQioqＩＯＱｉｏｑ]" Then
                            e.Handled = True
                            Exit Sub
                        Else
                            e.Handled = False
                            e.KeyChar = UCase(StrConv(e.KeyChar, VbStrConv.Narrow))
                        End If
                    End If
                ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "H") <> 0 AndAlso InStr(stFormat, "Ｚ") <> 0 Then
                    e.Handled = False
                ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "H") <> 0 AndAlso InStr(stFormat, "K") <> 0 Then
                    e.Handled = False
                    ' The key is inserted unconverted, and TextChanged narrows it afterwards. It
                    ' is refused when its narrow katakana form still takes two Shift_JIS bytes.
                    If CustomTextBox_GetCharacterCode01(e.KeyChar) Then
                        Dim kanaChar As Char = StrConv(StrConv(e.KeyChar, VbStrConv.Katakana), VbStrConv.Narrow)
                        If sjisEnc.GetBytes(kanaChar.ToString()).Length >= 2 Then
                            e.Handled = True
                        End If
                    Else
                        e.Handled = True
                    End If
                ElseIf Len(stFormat) = 2 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "K") <> 0 Then
                    If e.KeyChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" Then
                        e.Handled = False
                        e.KeyChar = UCase(StrConv(e.KeyChar, VbStrConv.Narrow))
                    ElseIf [Char].IsDigit(e.KeyChar) Then
                        e.Handled = True
                    Else
                        If CustomTextBox_GetCharacterCode01(e.KeyChar) Then
                            Dim kanaChar As Char = StrConv(StrConv(e.KeyChar, VbStrConv.Katakana), VbStrConv.Narrow)
                            ' Same punctuation ranges as the paste path, tested on the narrowed
                            ' katakana form.
                            If Asc(kanaChar) >= 33 AndAlso Asc(kanaChar) <= 47 OrElse Asc(kanaChar) >= 58 AndAlso Asc(kanaChar) <= 64 OrElse _
                                Asc(kanaChar) >= 91 AndAlso Asc(kanaChar) <= 96 OrElse Asc(kanaChar) >= 123 AndAlso Asc(kanaChar) <= 126 _
                                OrElse kanaChar Like "[｢｣､｡･]" Then
                                e.Handled = True
                            Else
                                If sjisEnc.GetBytes(kanaChar.ToString()).Length >= 2 Then
                                    e.Handled = True
                                Else
                                    e.Handled = False
                                End If
                            End If
                        Else
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' On disable, Invalidate raises the Invalidated handler, which turns UserPaint on so OnPaint
    ''' draws the text.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
        If Me.Enabled Then 'アクティブになったとき
            Me.BackColor = SystemColors.Window
            'デフォルトのパフォーマンスを取り戻す
            Me.SetStyle(ControlStyles.UserPaint, False)
        Else
            '無効になった時
            Me.BackColor = _disableBackColor
            Me.Invalidate()
        End If
    End Sub

    Private Sub CustomTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Swallows Shift+F10, the keyboard shortcut for the context menu.
        If e.KeyData = (Keys.F10 Or Keys.Shift) Then
            e.Handled = True
        End If
    End Sub

    Public Sub CustomTextBox_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        ' This handler and RestoreClipboard each restore the original clipboard text and clear the
        ' flag. Whichever runs first does the work, and the other finds the flag False.
        If String.Empty.Equals(beflipboardTxt) = False AndAlso beflipboardSetFlg Then
            Clipboard.SetText(beflipboardTxt)
            beflipboardSetFlg = False
            beflipboardTxt = String.Empty
        End If
        ' Assigning Text moves the caret, so its position is saved and restored. If narrowing
        ' lengthens the text, as "ガ" becoming "ｶﾞ", the restored caret is moved past the added
        ' character.
        Dim tempStart As Integer = Me.SelectionStart
        Dim tempLen As Integer = Len(Me.Text)
        If Len(stFormat) = 2 AndAlso InStr(stFormat, "H") <> 0 AndAlso InStr(stFormat, "K") <> 0 Then '半角フリガナの場合
            ' The handler is detached while Text is assigned, so the assignment does not re-enter
            ' this method.
            RemoveHandler MyBase.TextChanged, New EventHandler(AddressOf CustomTextBox_TextChanged)
            Me.Text = StrConv(StrConv(Me.Text, VbStrConv.Katakana), VbStrConv.Narrow)
            AddHandler MyBase.TextChanged, New EventHandler(AddressOf CustomTextBox_TextChanged)
        End If
        If Len(stFormat) = 2 AndAlso InStr(stFormat, "A") <> 0 AndAlso InStr(stFormat, "K") <> 0 Then
            RemoveHandler MyBase.TextChanged, New EventHandler(AddressOf CustomTextBox_TextChanged)
            Me.Text = StrConv(StrConv(Me.Text, VbStrConv.Katakana), VbStrConv.Narrow)
            AddHandler MyBase.TextChanged, New EventHandler(AddressOf CustomTextBox_TextChanged)
        End If
        ' For example, with the caret at 1 after typing "ガ", the text of length 1 becomes "ｶﾞ" of
        ' length 2, so SelectionStart is 1 + 2 - 1 = 2.
        Me.SelectionStart = tempStart + Len(Me.Text) - tempLen
    End Sub

    ''' <summary>
    ''' Runs through the BeginInvoke queued by a paste, after the base paste has read the filtered
    ''' text.
    ''' </summary>
    Private Sub RestoreClipboard()
        If beflipboardSetFlg AndAlso String.Empty.Equals(beflipboardTxt) = False Then
            Clipboard.SetText(beflipboardTxt)
            beflipboardSetFlg = False
            beflipboardTxt = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' txtSelectFlg is set only by Leave, so the first left click after focus comes back selects
    ''' all again instead of leaving a caret. Any mouse-up then clears the flag.
    ''' </summary>
    Private Sub CustomTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        '左ボタンが離された時、かつテキストが選択されていない時
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso txtSelectFlg Then
            'すべてのテキストを選択する
            Me.SelectAll()
        End If
        txtSelectFlg = False
    End Sub

    Private Sub CustomTextBox_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter
        '全選択する
        Me.SelectAll()
    End Sub

    Private Sub CustomTextBox_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave
        'フォーカスを失う時にフラグを立てる
        txtSelectFlg = True
    End Sub

    ''' <summary>
    ''' A right click installs an empty ContextMenu in place of none or a populated one, so no menu
    ''' items appear. It then releases mouse capture.
    ''' </summary>
    Private Sub CustomTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Me.ContextMenu Is Nothing OrElse Me.ContextMenu.MenuItems.Count > 0 Then Me.ContextMenu = New System.Windows.Forms.ContextMenu '右クリックメニューを隠す
            CType(sender, Control).Capture = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the flag so the following MouseUp does not select all a second time.
    ''' </summary>
    Private Sub CustomTextBox_DoubleClick(sender As Object, e As MouseEventArgs) Handles MyBase.DoubleClick
        '全選択する
        Me.SelectAll()
        txtSelectFlg = False
    End Sub

    ''' <summary>
    ''' Returns True only when QCA01.GetCharacterCode01 returns 0 and leaves errPara other than 1. A
    ''' new QCA01 is created on each call.
    ''' </summary>
    Private Function CustomTextBox_GetCharacterCode01(ByVal strObject As String) As Boolean
        Dim ret As Boolean = False
        Dim qc As New QCA01
        Dim errPara As Integer = 0
        Dim fieldList As String = Nothing
        Dim dataList() As String = New String() {Nothing, Nothing}

        If qc.GetCharacterCode01(strObject, errPara, fieldList) = 0 AndAlso errPara <> 1 Then
            ret = True
        Else
            ret = False
        End If
        Return ret
    End Function

#Region "プロパティ"

    ''' <summary>
    ''' Original clipboard text and the pending-restore flag, shared by KeyPress, TextChanged and
    ''' RestoreClipboard.
    ''' </summary>
    Dim beflipboardTxt As String = String.Empty
    Dim beflipboardSetFlg As Boolean = False
    Public Enum DataType
        None
        Narrow
        Wide
        Both
    End Enum
    ''' <summary>
    ''' Stored as given; no check is made that the code matches any branch in KeyPress.
    ''' </summary>
    <Category("書式")>
    <Description("フォーマット形式")>
    <DefaultValue("")>
    Public Property Format As String
        Get
            Return stFormat
        End Get
        Set(value As String)
            stFormat = value
        End Set
    End Property
    ''' <summary>
    ''' Applies to both typed and pasted spaces.
    ''' </summary>
    <Category("書式")>
    <Description("入力可なスペースの種類を設定します。")>
    <DefaultValue("")>
    Public Property AllowSpace As DataType
        Get
            Return stallowspace
        End Get
        Set(value As DataType)
            stallowspace = value
        End Set
    End Property
    ''' <summary>
    ''' A new colour takes effect at the next enabled change or invalidation, not at once.
    ''' </summary>
    <Category("書式")>
    <Description("コントロールが無効な場合の背景色を取得または設定します。")>
    <DefaultValue("")>
    Public Property DisabledBackColor As Color
        Get
            Return _disableBackColor
        End Get

        Set(value As Color)
            _disableBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Lets a half-width "-" through, but only under the three formats built from A, a and 9.
    ''' </summary>
    <Category("書式")>
    <Description("半角ハイフン入力可否")>
    <DefaultValue("")>
    Public Property Canhyphen As Boolean
        Get
            Return hyphen
        End Get
        Set(value As Boolean)
            hyphen = value
        End Set
    End Property

#End Region
End Class
