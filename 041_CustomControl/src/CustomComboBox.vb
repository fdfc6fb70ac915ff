' Extends the WinForms ComboBox with filtering of its editable text, extra values tied to items,
' select-all focus behaviour and a colored border. KeyPress filters typed and pasted characters by
' the AllowSpace setting and by ComFormat ("Ｚ" or "9"), using QCA01 checks for "Ｚ". A filtered
' paste swaps the clipboard text before the default paste runs, and TextChanged restores the saved
' text through the shared beflipboardTxt field. Enter, Leave, MouseUp and DoubleClick share
' txtSelectFlg to decide when a click selects all. SubItems holds values keyed by item index, and
' Clear and Remove keep those keys aligned with Items. The KeyPress, TextChanged, focus and mouse
' handlers return at once in DropDownList style.
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System
Imports Qsec


Public Class CustomComboBox
    Inherits System.Windows.Forms.ComboBox
    '辞書の定義
    Private listCollection As New Dictionary(Of Integer, Object)
    'コントロールを選択する為のフラグ変数を追加
    Private txtSelectFlg As Boolean = False

    'テキストフォーマット
    Private stFormat As String = String.Empty
    '貼り付け前のテキストフォーマット
    Private beflipboardTxt As String = String.Empty

    'スペースの種類
    Public Enum DataType
        None = 0
        Narrow = 1
        Wide = 2
        Both = 3
    End Enum
    ''' <summary>
    ''' Defaults to Both, so with no setting both half-width and full-width spaces are accepted as
    ''' typed.
    ''' </summary>
    Private stallowspace As DataType = DataType.Both
    Private Const WM_PAINT As Integer = &HF
    ''' <summary>
    ''' Used by DrawRectangle after each WM_PAINT, so changing BorderColor shows on the next
    ''' repaint.
    ''' </summary>
    Private _BorderColor As Color = Color.FromArgb(171, 173, 179)

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' 項目値を格納します。(Property)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("項目値を格納します。")> _
    <Category("データ")> _
    <DefaultValue("")> _
    Public Property SubItems() As Dictionary(Of Integer, Object)
        Get
            ' Keys are expected to be item indexes from 0 to Items.Count - 1. Remove reads one
            ' entry per kept index and rebuilds the keys.
            Return listCollection
        End Get
        Set(ByVal value As Dictionary(Of Integer, Object))
            listCollection = value
        End Set
    End Property

    ''' <summary>
    ''' テキストフォーマット(Property)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("フォーマット形式")> _
    <Category("書式")> _
    <DefaultValue("")> _
    Public Property ComFormat() As String
        Get
            Return stFormat
        End Get
        Set(ByVal value As String)
            stFormat = value
        End Set
    End Property

    ''' <summary>
    ''' 入力可なスペースの種類を設定します。(Property)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("入力可なスペースの種類を設定します。")> _
    <Category("書式")> _
    <DefaultValue("")> _
    Public Property AllowSpace() As DataType
        Get
            Return stallowspace
        End Get
        Set(ByVal value As DataType)
            stallowspace = value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every Invalidated event, not once at load. Each time, it turns off the shared
    ''' cross-thread check and sets IntegralHeight to False.
    ''' </summary>
    Private Sub CustomComboBox_Load(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        'コントロール操作時に発生する例外への対処
        CheckForIllegalCrossThreadCalls = False
        Me.IntegralHeight = False
    End Sub

    ''' <summary>
    '''   コンボボックスの内容を削除します。連想配列初期化も行う。
    ''' </summary>
    Public Overloads Sub Clear()
        ' The null check below lets Clear work after SubItems was set to Nothing. An already empty
        ' dictionary is left alone.
        Items.Clear()
        If Not IsNothing(listCollection) AndAlso listCollection.Count > 0 Then
            listCollection.Clear()
        End If
    End Sub


    ''' <summary>
    ''' コントロール直接入力時の記述
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomComboBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyClass.KeyPress

        ' In DropDownList style there is no editable text, so every key goes to the base ComboBox
        ' unfiltered.
        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If

        Dim tmpStr As String = String.Empty
        Dim strMakeString As String = String.Empty
        Dim stPasteTxt As String = String.Empty

        ' Drops any saved clipboard text left from an earlier keystroke, so TextChanged restores
        ' only text saved by this keystroke's paste.
        beflipboardTxt = String.Empty

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("UTF-8")

        ' The pattern matches a half-width or a full-width space. Spaces take this branch and
        ' never reach the ComFormat checks, so a space passes even with format "9" unless
        ' AllowSpace blocks it.
        If e.KeyChar Like "[ 　]" Then

            'スペースの設定によるコンバート
            If stallowspace.Equals(DataType.None) Then
                e.Handled = True
                Return
            ElseIf stallowspace.Equals(DataType.Narrow) Then
                '半角スペースはそのまま許可する。
                If e.KeyChar = "　" Then
                    ' Narrow allows spaces but turns a typed full-width space into a half-width
                    ' one. A half-width space falls through unchanged.
                    e.KeyChar = StrConv(e.KeyChar, VbStrConv.Narrow)
                    Return
                End If
            ElseIf stallowspace.Equals(DataType.Wide) Then
                '全角スペースはそのまま許可する。
                If e.KeyChar = " " Then
                    ' Wide turns a typed half-width space into a full-width one, so only
                    ' full-width spaces reach the text.
                    e.KeyChar = StrConv(e.KeyChar, VbStrConv.Wide)
                    Return
                End If
            End If
            'Bothは何もない

        ElseIf e.KeyChar = ChrW(Keys.Back) Then
            'バックスペースキー
            e.Handled = False
            Return

            'Ctrl + A で全て選択
        ElseIf e.KeyChar = ChrW(1) Then
            ' Ctrl+A is not handled natively by the edit portion, so it is done here.
            SelectAll()
            Return

            '貼付
        ElseIf e.KeyChar = ChrW(22) Then

            ' With an empty clipboard, nothing is saved and Handled stays False, so the default
            ' paste inserts nothing.
            If Not "".Equals(Clipboard.GetText()) Then
                stPasteTxt = Clipboard.GetText()
                beflipboardTxt = Clipboard.GetText()

                ' Mid is 1-based, so the loop runs from 1 to the text length and filters one
                ' character at a time with the same rules as typed keys.
                For i As Integer = 1 To Len(stPasteTxt)
                    tmpStr = Mid(stPasteTxt, i, 1)
                    If tmpStr Like "[ 　]" Then
                        'スペースの設定によるコンバート
                        If stallowspace.Equals(DataType.None) Then
                            ' With AllowSpace None, pasted spaces are dropped instead of blocked.
                            ' For example, "1 2" pastes as "12".
                            tmpStr = ""
                        ElseIf stallowspace.Equals(DataType.Narrow) Then
                            tmpStr = StrConv(tmpStr, VbStrConv.Narrow)
                        ElseIf stallowspace.Equals(DataType.Wide) Then
                            tmpStr = StrConv(tmpStr, VbStrConv.Wide)
                        ElseIf stallowspace.Equals(DataType.Both) Then
                            tmpStr = tmpStr
                        End If
                    ElseIf "Ｚ".Equals(stFormat) Then
                        ' A character passes only when the QCA01 check succeeds, and is then
                        ' widened. If the check fails, the character is removed.
                        If CustomComboBox_GetCharacterCode01(tmpStr) Then
                            tmpStr = StrConv(tmpStr, VbStrConv.Wide)
                        Else
                            tmpStr = ""
                        End If
                    ElseIf "9".Equals(stFormat) Then
                        ' Char.IsDigit also accepts full-width digits, and StrConv narrows them.
                        ' For example, "５" pastes as "5".
                        If Char.IsDigit(CChar(tmpStr)) Then
                            tmpStr = StrConv(tmpStr, VbStrConv.Narrow)
                        Else
                            tmpStr = ""
                        End If
                    ElseIf Not String.IsNullOrEmpty(stFormat) Then
                        ' Any other non-empty format drops every non-space character. An empty or
                        ' Nothing format keeps the character unchanged.
                        tmpStr = ""
                    End If

                    strMakeString &= tmpStr
                Next

                If Not String.Empty.Equals(strMakeString) Then
                    ' The filtered text goes onto the clipboard so the default paste inserts it.
                    ' TextChanged then puts the original text back. For example, with format "9"
                    ' and Both, "a1 2" pastes as "1 2". A paste that changes no text raises no
                    ' TextChanged, so the posted call puts it back.
                    Clipboard.SetText(strMakeString)
                    Me.BeginInvoke(New MethodInvoker(Sub() CustomComboBox_TextChanged(Me, EventArgs.Empty)))
                Else
                    ' Every character was filtered out, so the paste is cancelled. The saved text
                    ' is cleared because the clipboard was never changed.
                    e.Handled = True
                    beflipboardTxt = String.Empty
                End If


            End If

            'Ctrl + C で値をコピー
        ElseIf e.KeyChar = ChrW(3) Then
            ' Ctrl+C, Ctrl+X and Ctrl+Z bypass the format filter below. Without these branches, a
            ' set ComFormat would swallow them.
            e.Handled = False
            Return

            'Ctrl + X で値をカット
        ElseIf e.KeyChar = ChrW(24) Then
            e.Handled = False
            Return

            'Ctrl + Z で前に操作を元に戻す
        ElseIf e.KeyChar = ChrW(26) Then

            e.Handled = False
            Return

            'Enterキーの禁止
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter is swallowed so it adds no character. The KeyDown and focus behaviour of Enter
            ' is untouched.
            e.Handled = True
            Return
        Else

            If String.Empty.Equals(stFormat) OrElse stFormat Is Nothing Then
            Else

                ' With a format set, each key is rejected by default and only re-allowed by a
                ' matching check below. An unknown format therefore blocks every ordinary
                ' character.
                e.Handled = True
                If "Ｚ".Equals(stFormat) Then
                    If CustomComboBox_GetCharacterCode01(e.KeyChar) Then
                        e.Handled = False
                        ' The typed character is widened, so a half-width letter accepted by the
                        ' check becomes full-width in the text.
                        e.KeyChar = StrConv(e.KeyChar, VbStrConv.Wide)
                        Return
                    End If
                    '数字の設定が半角('9')の場合
                ElseIf "9".Equals(stFormat) Then
                    If Char.IsDigit(e.KeyChar) Then
                        e.Handled = False
                        ' A full-width digit is narrowed, so typing "３" enters "3". Non-digits
                        ' stay rejected by the Handled flag set above.
                        e.KeyChar = StrConv(e.KeyChar, VbStrConv.Narrow)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' テキスト内容の変更時に貼り付け前のクリップボード内容を戻す記述
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub CustomComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyClass.TextChanged

        ' This handler is also called through BeginInvoke after a paste, so it must tolerate an
        ' empty saved text.
        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If

        ' Puts the pre-paste clipboard text back after a filtered paste. The saved text is then
        ' cleared, so later text changes leave the clipboard alone.
        If Not beflipboardTxt Is Nothing AndAlso Not String.Empty.Equals(beflipboardTxt) Then
            Clipboard.SetText(beflipboardTxt)
            beflipboardTxt = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' ﾜﾝｸﾘｯｸによるテキスト全選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomComboBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseUp

        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If

        ' txtSelectFlg is set by Leave, so the first left-button release after focus returns
        ' selects all text instead of leaving the caret where the click landed.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If txtSelectFlg Then
                SelectAll()
            End If
        End If
        ' Cleared on every mouse release, so only that first release selects all.
        txtSelectFlg = False
    End Sub

    Private Sub CustomComboBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles MyClass.Enter

        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If
        ' Keyboard focus entry selects all text. Mouse entry relies on the txtSelectFlg path in
        ' MouseUp.
        SelectAll()
    End Sub
    Private Sub CustomComboBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MyClass.Leave

        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If

        txtSelectFlg = True
    End Sub


    Private Sub CustomComboBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseDown
        'マウスの右ボタンでメニュー非表示
        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Replaces a missing or non-empty ContextMenu with an empty one, so a right click
            ' shows no menu. An already empty menu is reused.
            If Me.ContextMenu Is Nothing OrElse Me.ContextMenu.MenuItems.Count > 0 Then Me.ContextMenu = New ContextMenu

            ' Releases mouse capture so the control does not keep receiving mouse input after the
            ' right click.
            CType(sender, System.Windows.Forms.Control).Capture = False
        End If
    End Sub

    Private Sub CustomComboBox_DoubleClick(sender As Object, e As MouseEventArgs) Handles MyClass.DoubleClick

        If DropDownStyle = ComboBoxStyle.DropDownList Then
            Return
        End If

        SelectAll()
        ' Clears txtSelectFlg so the release that follows the double click does not select all a
        ' second time.
        txtSelectFlg = False
    End Sub

    ''' <summary>
    ''' 文字列が半角にできるかどうか判定
    ''' </summary>
    ''' <param name="strObject">判定を行う文字列</param>
    ''' <returns>True:半角 または False:全角</returns>
    ''' <remarks></remarks>
    Private Function CustomComboBox_GetCharacterCode02(ByVal strObject As String) As Boolean

        Dim objQCA01 As QCA01       'QSEC文字判定処理呼び出しインスタンス 
        Dim intRet As Integer       'QSECサーバへのホスト呼出し戻り値 
        Dim intItemRsps As Integer      'アイテム応答長 
        Dim intItemVal() As Integer     '各アイテム の返却値 1：半角 0：全角 
        Dim arrItemCd() As String   '各項目の種別区分 
        Dim stResFlag As String
        Dim arrObjects(1) As String

        Dim bolRetValue As Boolean  'メソッド戻り値 

        '初期化 
        objQCA01 = New QCA01()
        bolRetValue = False
        intItemRsps = 0
        intItemVal = Nothing
        arrItemCd = Nothing
        stResFlag = Nothing

        'QSEC文字判定処理呼出し1 
        ' 　0     　：正常終了 
        ' 　0以外　　：異常終了 
        intRet = objQCA01.GetCharacterCode02(strObject, intItemRsps, intItemVal, arrItemCd, stResFlag)

        '戻り値取得 
        If intRet = 0 Then
            ' Returns True only when the call returns 0 and the response count is not 1. Any
            ' non-zero status gives False.
            If intItemRsps <> 1 Then
                bolRetValue = True
            Else
                bolRetValue = False
            End If
        Else
            bolRetValue = False
        End If

        Return bolRetValue

    End Function

    ''' <summary>
    ''' コンボボックス項目削除
    ''' </summary>
    ''' <param name="tmpList">削除する項目行リスト</param>
    Public Overloads Sub Remove(ByVal tmpList As ArrayList)

        ' A temporary combo box collects the surviving items and their SubItems so the indexes can
        ' be rebuilt from 0. Its dictionary then becomes this control's SubItems.
        Dim _ctlcombo As CustomComboBox = New CustomComboBox
        Dim fillcounter As Integer = 0
        Dim copyidxcounter As Integer = 0

        If tmpList.Count > 0 Then

            For fillcounter = 0 To Me.Items.Count - 1
                ' tmpList must hold Integer indexes, since Contains compares with Equals. For
                ' example, items A, B, C, D with {1} become A, C, D, and SubItems keys 0, 2, 3
                ' become 0, 1, 2.
                If tmpList.Contains(fillcounter) = False Then
                    _ctlcombo.Items.Add(Me.Items(fillcounter))
                    ' Requires a SubItems entry for every kept index. A missing key makes the
                    ' dictionary indexer throw before Items is cleared.
                    _ctlcombo.SubItems.Add(copyidxcounter, Me.SubItems(fillcounter))
                    copyidxcounter += 1
                End If
            Next

            '一旦項目を全てクリア
            Me.Items.Clear()

            '有効な項目のみ一覧表示
            For fillcounter = 0 To _ctlcombo.Items.Count - 1
                Me.Items.Add(_ctlcombo.Items(fillcounter))
            Next

            '連想配列にコピー
            Me.SubItems = _ctlcombo.SubItems

        End If
    End Sub


    Private Sub CustomComboBox_KeyDown(sender As Object, e As KeyEventArgs) Handles MyClass.KeyDown
        'F10+shiftキー無効化対応
        If e.KeyData = (Keys.F10 Or Keys.Shift) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' 文字列が半角にできるかどうか判定
    ''' </summary>
    ''' <param name="strObject">判定を行う文字列</param>
    ''' <returns>True:半角 または False:全角</returns>
    ''' <remarks>Initial version </remarks>
    Private Function CustomComboBox_GetCharacterCode01(ByVal strObject As String) As Boolean

        Dim objQCA01 As QCA01       'QSEC文字判定処理呼び出しインスタンス 
        Dim intRet As Integer       'QSECサーバへのホスト呼出し戻り値 
        Dim intCharCd As Integer    'プロパティニ格納する文字ツ種別値 
        Dim stResFlag As String
        Dim arrObjects(1) As String

        Dim bolRetValue As Boolean  'メソッド戻り値 

        '初期化 
        objQCA01 = New QCA01()
        bolRetValue = False
        intCharCd = Nothing
        stResFlag = Nothing

        'QSEC文字判定処理呼出し1 
        ' 　0     　：正常終了 
        ' 　0以外　　：異常終了 
        intRet = objQCA01.GetCharacterCode01(strObject, intCharCd, stResFlag)

        '戻り値取得 
        If intRet = 0 Then
            ' A zero status with a code other than 1 counts as acceptable for the "Ｚ" format. A
            ' failed call always rejects the character.
            If intCharCd <> 1 Then
                bolRetValue = True
            Else
                bolRetValue = False
            End If
        Else
            bolRetValue = False
        End If

        Return bolRetValue

    End Function

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_PAINT
                MyBase.WndProc(m)
                ' The border is drawn after the base paint so it sits on top of the native frame.
                DrawRectangle()
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    Protected Overridable Sub DrawRectangle()
        Dim g As Graphics = Me.CreateGraphics()
        Dim r As Rectangle = Me.ClientRectangle
        Dim p As New Pen(BorderColor)
        Try
            ' Width and height are reduced by 1 so the right and bottom edges fall inside the
            ' client area. Drawing errors are ignored, and the Finally block disposes the pen and
            ' graphics.
            g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
        Catch ex As Exception
        Finally
            p.Dispose()
            g.Dispose()
        End Try
    End Sub

    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
        End Set
    End Property

End Class
