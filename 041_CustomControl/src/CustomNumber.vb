Partial Public Class CustomNumber
#Region "コンストラクタ"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
    End Sub

#End Region

#Region "変数"

    ''' <summary>
    ''' Set on Leave and cleared by every mouse-up, so the first left click after focus has left the
    ''' box selects the whole text, as Enter does for keyboard focus.
    ''' </summary>
    Private txtSelectFlg As Boolean = False
    ''' <summary>
    ''' 初期処理済フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private initFlg As Boolean = False
#End Region

#Region "変数定義"
    ''' <summary>
    ''' 表示形式
    ''' </summary>
    ''' <remarks></remarks>
    Private stFormat As DataFormat

    ''' <summary>
    ''' オーバーフロー判定用 整数部のMAX値
    ''' </summary>
    ''' <remarks></remarks>
    Private maxValue As String = String.Empty

    ''' <summary>
    ''' オーバーフロー判定用 整数部のMIN値
    ''' </summary>
    ''' <remarks></remarks>
    Private minValue As String = String.Empty

    ''' <summary>
    ''' テキストボックスの値が変わる前の文字長さ
    ''' </summary>
    ''' <remarks></remarks>
    Private oldlen As Integer = 0

    ''' <summary>
    ''' テキストボックス値が変わった後の文字長
    ''' </summary>
    ''' <remarks></remarks>
    Private newlen As Integer = 0

    ''' <summary>
    ''' 文字長さの変化を記録
    ''' </summary>
    ''' <remarks></remarks>
    Private selection As Integer = 0

    ''' <summary>
    ''' 符号
    ''' </summary>
    ''' <remarks></remarks>
    Private sign As DataType

    ''' <summary>
    ''' エラーチェック用の数値
    ''' </summary>
    ''' <remarks></remarks>
    Private ne As Decimal = Nothing

    ''' <summary>
    ''' バックスペース処理中に符号をチェック（0判定用）
    ''' </summary>
    ''' <remarks></remarks>
    Private signFlg As Boolean = False

    ''' <summary>
    ''' マイナス値の表示色
    ''' </summary>
    ''' <remarks></remarks>
    Private color As System.Drawing.Color

    ''' <summary>
    ''' コントロールが無効の場合の背景色
    ''' </summary>
    ''' <remarks></remarks>
    Private _disableBackColor As System.Drawing.Color

    ''' <summary>
    ''' 最大文字長バックアップ用の変数
    ''' </summary>
    ''' <remarks></remarks>
    Private oldMaxLength As Integer = -1
    ''' <summary>
    ''' Value the MaxLength property reports; maxlen rewrites it on each keystroke to a length that
    ''' includes commas, the point and a sign, while oldMaxLength keeps the plain digit count that
    ''' the paste trimming works from.
    ''' </summary>
    Private _newMaxLength As Integer = -1

    ''' <summary>
    ''' 選択文字数の変化を記録
    ''' </summary>
    ''' <remarks></remarks>
    Private oldselection As Integer = 0

    ''' <summary>
    ''' 再計算後の文字列長変化量
    ''' </summary>
    ''' <remarks></remarks>
    Private changeNewlen As Integer = 0

    ''' <summary>
    ''' 数値キーの操作中
    ''' </summary>
    ''' <remarks></remarks>
    Private numkeyFlg As Boolean = False
#End Region

#Region "列挙体の定義"
    ''' <summary>
    ''' 表示形式
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DataFormat
        ''' <summary>
        ''' 整数
        ''' </summary>
        ''' <remarks></remarks>
        SeyiSuu = 0
        ''' <summary>
        ''' 小数
        ''' </summary>
        ''' <remarks></remarks>
        SyouSuu = 1
    End Enum

    ''' <summary>
    ''' 符号
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DataType
        ''' <summary>
        ''' 制限なし
        ''' </summary>
        ''' <remarks></remarks>
        NoControl = 0
        ''' <summary>
        ''' 正数
        ''' </summary>
        ''' <remarks></remarks>
        Positive = 1
        ''' <summary>
        ''' 負数
        ''' </summary>
        ''' <remarks></remarks>
        Negative = 2
    End Enum
#End Region

#Region "OnPaint"
    ''' <summary>
    ''' 再描画イベントが発生したとき、右寄せで表示する
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' OnPaint runs only while the UserPaint style is on, which CustomNumber_Load turns on when
        ' the control is disabled; the text is then drawn here so it stays right-aligned over the
        ' disabled back color.
        MyBase.OnPaint(e)

        Dim sb As New System.Drawing.SolidBrush(Me.ForeColor)

        ' NoClip lets glyphs overhang the rectangle; Far puts the text at the right edge and
        ' Center centers it vertically, matching the right-aligned text shown while enabled.
        Dim _sf As New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.NoClip)
        _sf.Alignment = System.Drawing.StringAlignment.Far
        _sf.LineAlignment = System.Drawing.StringAlignment.Center

        ' Drawn with ForeColor, so a negative color chosen by TextChanged carries over to the
        ' disabled display.
        e.Graphics.DrawString(Me.Text, Me.Font, sb, Me.ClientRectangle, _sf)

        ' The brush and the string format hold GDI+ resources and are freed after every paint.
        sb.Dispose()
        _sf.Dispose()
    End Sub
#End Region

#Region "プロパティの定義"

    '負数表示設定を適用するフラグ
    Dim useNegativeColorFlg As Boolean = False
    ''' <summary>
    ''' 負数に表示色を適用するか取得または設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("設定した負数の表示色を適用するかどうかを取得または設定します。"), _
    System.ComponentModel.Category(""), _
    System.ComponentModel.DefaultValue(False)> _
    Public Property UseNegativeColor() As Boolean
        Get
            Return useNegativeColorFlg
        End Get
        Set(ByVal value As Boolean)
            ' Only stored; the color takes effect at the next text change or on the first
            ' Invalidated pass.
            useNegativeColorFlg = value
        End Set
    End Property

    '増減フラグ設定
    Dim _userUporDownFlg As Boolean = True
    ''' <summary>
    ''' 上下キーによる増減を禁止する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("上下キーによる増減を禁止する"), _
    System.ComponentModel.Category(""), _
    System.ComponentModel.DefaultValue(True)> _
    Public Property UseUporDown() As Boolean
        Get
            Return _userUporDownFlg
        End Get
        Set(ByVal value As Boolean)
            ' True lets Up/Down and the mouse wheel step the value; with False, KeyDown still
            ' consumes Up/Down but the value does not change, and the wheel is ignored.
            _userUporDownFlg = value
        End Set
    End Property

    ''' <summary>
    ''' 表示形式
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("表示形式を指定します。"), _
    System.ComponentModel.Category(""), _
    System.ComponentModel.DefaultValue(0)> _
    Public Property TextFormat() As DataFormat
        Get
            Return stFormat
        End Get
        Set(ByVal value As DataFormat)
            ' Read by maxlen, the key handlers and TextChanged; text already shown is not
            ' reformatted until it next changes.
            stFormat = value
        End Set
    End Property

    ''' <summary>
    ''' 数値の符号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("数値の符号を正数、負数、または両方であるか取得または設定します。"), _
    System.ComponentModel.Category(""), _
    System.ComponentModel.DefaultValue(0)> _
    Public Property ValueSign() As DataType
        Get
            Return sign
        End Get
        Set(ByVal value As DataType)
            ' In Positive mode pasted minus signs are dropped and the '-' and '+' keys change
            ' nothing; in Negative mode TextChanged forces a leading '-' and shows zero as "-0" or
            ' "-0.0".
            sign = value
        End Set
    End Property

    ''' <summary>
    ''' 負数の表示色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("負数の表示色を取得または設定します。"), _
    System.ComponentModel.Category(""), _
    System.ComponentModel.DefaultValue("")> _
    Public Property NegativeColor() As System.Drawing.Color
        Get
            Return color
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' Applied only while UseNegativeColor is True.
            color = value
        End Set
    End Property

    ''' <summary>
    ''' コントロールが無効な場合の背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("コントロールが無効な場合の背景色を取得または設定します。"), _
 System.ComponentModel.Category(""), _
 System.ComponentModel.DefaultValue("")> _
    Public Property DisabledBackColor() As System.Drawing.Color
        Get
            Return _disableBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _disableBackColor = value
            ' When the control is already disabled the new color is shown at once through the
            ' BackColor override, which stores this color while Enabled is False.
            If Not Me.Enabled Then
                Me.BackColor = _disableBackColor
            End If
        End Set
    End Property

    ''' <summary>
    ''' When False, a zero value is shown as empty text once focus is away: on Leave and on any text
    ''' change while the box is unfocused.
    ''' </summary>
    Dim _isHyouji As Boolean = False
    <System.ComponentModel.Description("true:0表示 false:0表示なし"), _
System.ComponentModel.Category(""), _
System.ComponentModel.DefaultValue("")> _
    Public Property IsHyouji() As Boolean
        Get
            Return _isHyouji
        End Get
        Set(ByVal value As Boolean)
            _isHyouji = value
        End Set
    End Property

    ''' <summary>
    ''' Refreshed at the end of every TextChanged pass from the formatted text with commas removed;
    ''' empty text and "-0.0" both give 0.
    ''' </summary>
    Private _textValue As Decimal
    Public ReadOnly Property Value() As Decimal
        Get
            Return Me._textValue
        End Get
    End Property

    ''' <summary>
    ''' The first value assigned after construction or after MaxlenClear becomes oldMaxLength, the
    ''' digit budget; later assignments, including the widened ones from maxlen, change only the
    ''' reported value.
    ''' </summary>
    Public Overrides Property MaxLength() As Integer
        Get
            Return _newMaxLength
        End Get
        Set(ByVal value As Integer)
            ' Example: assigning 5 sets the budget; maxlen later assigns 6 for "99,999" while
            ' oldMaxLength stays 5.
            If oldMaxLength = -1 Then
                oldMaxLength = value
            End If

            _newMaxLength = value

        End Set
    End Property

    Dim _backcolor As Drawing.Color
    ''' <summary>
    ''' Shadows BackColor so that, while disabled, any assigned color is replaced by
    ''' DisabledBackColor before it reaches the base control; the getter returns the stored value.
    ''' </summary>
    Public Overloads Property BackColor() As System.Drawing.Color
        Get
            Return _backcolor
        End Get
        Set(ByVal value As System.Drawing.Color)
            If Me.Enabled Then
                _backcolor = value
            Else
                _backcolor = _disableBackColor
            End If
            MyBase.BackColor = _backcolor
        End Set
    End Property

#End Region

#Region "MaxLengthのクリア"

    ''' <summary>
    ''' 記録したMaxLengthをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MaxlenClear()
        ' Call before assigning a new MaxLength at run time; otherwise that assignment changes
        ' only the widened value and the digit budget keeps its first value.
        oldMaxLength = -1
    End Sub

#End Region

#Region "Control.KeyDown"

    ''' <summary>
    ''' Keydownイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The caret position is taken before maxlen or any edit can move it.
        Dim intStart As Integer = Me.SelectionStart
        'その時その時のMaxLengthを記録
        maxlen()
        'キーがアップキーの場合符号に関係する計算をしない
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            ' Up and Down are marked handled even when stepping is off, so the base box does not
            ' move the caret on them.
            e.Handled = True
            If _userUporDownFlg Then
                '1を足し合わせる
                add(intStart)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
            e.Handled = True
            If _userUporDownFlg Then
                '1を引く
                minus(intStart)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Delete Then
            ' Delete is marked handled and carried out by [delete] instead of the base box.
            e.Handled = True
            '削除対応
            [delete](intStart)
        End If
    End Sub

#Region "その時のMaxLength"

    ''' <summary>
    ''' その時点のMaxLengthに設定された値を決定する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub maxlen()
        ' Rebuilds maxValue and minValue from the digit budget and widens MaxLength to the
        ' formatted length; it runs before add, minus and the KeyPress length checks of the same
        ' keystroke.
        Dim i As Integer = 0

        'maxlenを記録する初期化
        maxValue = String.Empty
        minValue = String.Empty

        'MaxLengthをオーバーライド
        Me.MaxLength = Me.oldMaxLength

        ' Integer format spends the whole budget on integer digits. Example with budget 5:
        ' NoControl gives "99999" and "-99999", Positive gives "99999" and "0", Negative gives "0"
        ' and "-99999".
        If Me.TextFormat = DataFormat.SeyiSuu Then
            If Me.ValueSign = DataType.NoControl Then
                '無制限数値MAX値とMIN値設定
                For i = 1 To Me.MaxLength
                    maxValue = "9" + maxValue
                Next i
                minValue = "-" + maxValue
            ElseIf Me.ValueSign = DataType.Positive Then
                '正数MAX値とMIN値設定
                For i = 1 To Me.MaxLength
                    maxValue = "9" + maxValue
                Next i
                ' The Integer 0 assigned to a String field is stored as "0".
                minValue = 0
            ElseIf Me.ValueSign = DataType.Negative Then
                '負数MAX値とMIN値設定
                For i = 1 To Me.MaxLength
                    maxValue = "9" + maxValue
                Next i
                minValue = "-" + maxValue
                maxValue = 0
            End If

            '表示形式より、MaxLengthの再設定
            If Me.MaxLength > 3 Then
                ' One comma is added per started group of three after the first group: budget 5
                ' gives 5/3 with a fraction, so 1 + 5 = 6 for "99,999"; budget 6 divides evenly,
                ' so 2 - 1 + 6 = 7 for "999,999". Budgets up to 3 need no comma.
                If Me.MaxLength / 3 - Fix(Me.MaxLength / 3) > 0 Then
                    Me.MaxLength = Fix(Me.MaxLength / 3) + Me.MaxLength
                Else
                    Me.MaxLength = Fix(Me.MaxLength / 3) - 1 + Me.MaxLength
                End If
            End If
        ElseIf Me.TextFormat = DataFormat.SyouSuu Then
            ' Decimal format spends one digit of the budget on the decimal digit. Budget 5 gives
            ' "9999.9" and "-9999.9" in NoControl, "9999.9" and "0.0" in Positive, "0.0" and
            ' "-9999.9" in Negative.
            If Me.ValueSign = DataType.NoControl Then
                '無制限数値MAX値とMIN値設定
                For i = 1 To Me.MaxLength - 1
                    maxValue = "9" + maxValue
                Next i
                maxValue += ".9"
                minValue = "-" + maxValue
            ElseIf Me.ValueSign = DataType.Positive Then
                '正数MAX値とMIN値設定
                For i = 1 To Me.MaxLength - 1
                    maxValue = "9" + maxValue
                Next i
                maxValue += ".9"
                minValue = "0.0"
            ElseIf Me.ValueSign = DataType.Negative Then
                '負数MAX値とMIN値設定
                For i = 1 To Me.MaxLength - 1
                    maxValue = "9" + maxValue
                Next i
                minValue = "-" + maxValue + ".9"
                maxValue = "0.0"
            End If

            '表示形式より、MaxLengthの再設定
            If Me.MaxLength > 4 Then
                ' Same comma count over the budget-1 integer digits, plus one place for the point:
                ' budget 5 gives 4/3 with a fraction, so 1 + 5 + 1 = 7 for "9,999.9"; budget 7
                ' gives 2 - 1 + 7 + 1 = 9 for "999,999.9".
                If (Me.MaxLength - 1) / 3 - Fix((Me.MaxLength - 1) / 3) > 0 Then
                    Me.MaxLength = Fix((Me.MaxLength - 1) / 3) + Me.MaxLength + 1
                Else
                    Me.MaxLength = Fix((Me.MaxLength - 1) / 3) - 1 + Me.MaxLength + 1
                End If
            ElseIf Me.MaxLength <= 4 Then
                ' Up to three integer digits need no comma, only the point: budget 4 becomes 5 for
                ' "999.9".
                Me.MaxLength = Me.MaxLength + 1
            End If
        End If

        ' ne holds the value before this keystroke; the '+' branch of KeyPress reads it without
        ' recomputing, since KeyDown runs maxlen for every key first. A negative value needs one
        ' more place for the '-'.
        ne = Val(Replace(Me.Text, ",", ""))
        If (ne < 0) Then
            Me.MaxLength = Me.MaxLength + 1
        End If
    End Sub
#End Region

#Region "selectDeleteとdelete"

    ''' <summary>
    ''' deleteキーでSelectTextを削除する時の処理
    ''' </summary>
    ''' <param name="intSelStart">Deleteキーがバックスペースの場合、選択部分の位置。Delete場合、カーソル部分の位置。</param>
    ''' <remarks></remarks>
    Private Sub selectDelete(ByVal intSelStart As Integer)
        '削除部分が全選択の場合
        If ((Me.SelectedText = Me.Text) = True OrElse (Me.SelectedText = Replace(Me.Text, "-", "")) = True) Then
            ' Everything but the leading '-' was selected, e.g. "1,234" in "-1,234"; signFlg makes
            ' TextChanged show "-0" or "-0.0" instead of a plain zero.
            If (InStr(Me.Text, "-") > 0) AndAlso (Me.SelectedText = Replace(Me.Text, "-", "")) = True Then
                signFlg = True
            End If
            If Me.TextFormat = DataFormat.SeyiSuu Then
                ' The assignment runs TextChanged at once, so the caret line below sees the
                ' formatted text.
                Me.Text = "0"
                Me.SelectionStart = Len(Me.Text)
            ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                Me.Text = "0.0"
                ' For "0.0" the caret goes before ".0", at index 1.
                Me.SelectionStart = Len(Me.Text) - 2
            End If
            '一部を選択してテキストを削除するとき
        Else
            '入力された文字列の整数部分
            Dim getLongText As String = String.Empty
            '数字だけ抽出した文字列
            Dim getNumText As String = String.Empty
            '選択文字の中の符号の位置
            Dim deletePart1 As Integer = 0
            'テキストの中の符号の位置
            Dim deletePart2 As String = String.Empty
            '元元のカーソルの位置
            Dim inputCaretIndex As Integer = 0

            '選択文字の中にドットはある場合
            Dim intDot As Integer = InStr(Me.SelectedText, ".")

            ' deletePart1 is the '-' position inside the selection and deletePart2 its position in
            ' the whole text, 0 when absent; inputCaretIndex is the text length before the edit.
            deletePart1 = InStr(Me.SelectedText, "-")
            deletePart2 = InStr(Me.Text, "-")
            inputCaretIndex = Len(Me.Text)

            If intDot <= 0 Then

                ' The selected span is cut out: "12,345" with "2,3" selected at 1 gives "1" & "45"
                ' = "145".
                getLongText = Me.Text.Substring(0, intSelStart) & Me.Text.Substring(intSelStart + Len(Me.SelectedText))

                getNumText = Replace(getLongText, ",", "")

                ' A selection holding the '-' starts at index 0, so the sign is cut with it and
                ' put back here; a delete that spans the sign keeps the number negative.
                If deletePart1 > 0 Then
                    If Val(getNumText) = 0 Then
                        signFlg = True
                    End If
                    Me.Text = "-" & getNumText
                Else
                    If Val(getNumText) = 0 AndAlso deletePart2 > 0 Then
                        signFlg = True
                    End If
                    Me.Text = getNumText
                End If

                '選択してテキストを削除した後のカーソルの配置
                '符号ある場合にカーソルの配置
                If deletePart1 > 0 Then
                    ' After the sign is restored the caret goes right behind it.
                    Me.SelectionStart = 1
                Else
                    'ドットはある場合カーソルの設定
                    If InStr(Me.Text, ".") > 0 AndAlso intSelStart >= inputCaretIndex - 1 Then
                        ' With a point in the text and a selection that began on the last
                        ' character, the caret goes before the decimal digit.
                        Me.SelectionStart = Len(Me.Text) - 1
                    ElseIf Val(Me.Text) = 0 AndAlso InStr(Me.Text, "-") > 0 Then
                        '符号ある場合にカーソルの配置
                        Me.SelectionStart = 1
                    ElseIf (intSelStart + Len(Me.Text) - Len(getLongText) >= 0 AndAlso deletePart2 <= 0) _
                        OrElse (intSelStart + Len(Me.Text) - Len(getLongText) >= 1 AndAlso deletePart2 > 0) Then
                        '文字列長の変化に合わせたカーソルの配置
                        Me.SelectionStart = intSelStart + Len(Me.Text) - Len(getLongText)
                    Else
                        ' The branch above moves the caret by the length change formatting made:
                        ' "1,234,567" with "4" selected at 4 gives getLongText "1,23,567" (8
                        ' chars) and text "123,567" (7), so the caret goes to 4 + 7 - 8 = 3, after
                        ' "123". If that shift would land before the text, or at or before the
                        ' sign, the old start is kept.
                        Me.SelectionStart = intSelStart
                    End If
                End If
                '選択文字の中に小数点がある場合
            Else
                ' A selection holding the point removes the digits around it but the point is put
                ' back: "12.5" with "2.5" selected at 1 gives "1.", which TextChanged shows as
                ' "1.0".
                getLongText = Me.Text.Substring(0, intSelStart) & "." & Me.Text.Substring(intSelStart + Len(Me.SelectedText))

                getNumText = Replace(getLongText, ",", "")

                If deletePart1 > 0 Then
                    If Val(getNumText) = 0 Then
                        signFlg = True
                    End If
                    Me.Text = "-" & getNumText
                Else
                    If Val(getNumText) = 0 AndAlso deletePart2 > 0 Then
                        signFlg = True
                    End If
                    Me.Text = getNumText
                End If

                If Me.SelectedText = "." Then
                    Me.SelectedText = "."
                End If

                ' The caret ends before the point and decimal digit.
                Me.SelectionStart = Len(Me.Text) - 2
            End If
        End If

    End Sub

    ''' <summary>
    ''' deleteキーが押される時の処理
    ''' </summary>
    ''' <param name="intSelStart"> Deleteキーがバックスペースの場合、選択部分の位置。Delete場合、カーソル部分の位置。</param>
    ''' <remarks></remarks>
    Private Sub [delete](ByVal intSelStart As Integer)

        '選択文字がある場合
        If Not "".Equals(Me.SelectedText) Then
            '選択したテキストをDeleteキーで除去する場合の処理
            selectDelete(intSelStart)
        Else
            ' Caret at the end: nothing follows it to delete.
            If intSelStart = Len(Me.Text) Then
                Exit Sub
            End If
            ne = Val(Replace(Me.Text, ",", ""))
            ' Caret before the '-' of a negative or negative-zero text: the sign is not deleted.
            If ne <= 0 Then
                If InStr(Me.Text, "-") > 0 Then
                    If intSelStart = 0 Then
                        Exit Sub
                    End If
                End If
            End If

            Dim strBuf As String = String.Empty    '文字列バッファ
            Dim strText1 As String = String.Empty  'テキスト1
            Dim strText2 As String = String.Empty  'テキスト2
            ' This local sign shadows the ValueSign field inside the method and holds the text
            ' after the deleted character.
            Dim sign As String = String.Empty
            Dim dot As Integer = 0
            Dim strMainText As String = String.Empty

            ' Here dot holds the position of '-', not of a point; 0 means no sign.
            dot = InStr(Me.Text, "-")
            If Me.TextFormat = DataFormat.SeyiSuu Then
                ' strText2 is the character right after the caret, the one Delete removes.
                strText1 = Me.Text.Substring(0, intSelStart)
                strText2 = Me.Text.Substring(intSelStart, 1)

                If Len(Replace(Me.Text, "-", "")) > 1 Then
                    ' On a comma both the comma and the digit after it go: "1,234" with the caret
                    ' at 1 gives "1" & "34" = "134".
                    If ",".Equals(strText2) Then
                        strBuf = Me.Text.Substring(intSelStart + 2)
                        strMainText = Replace(strText1 & strBuf, ",", "")
                    Else
                        ' Otherwise one character is dropped and commas are stripped for
                        ' TextChanged to regroup: "1,234" with the caret at 2 gives "1," & "34",
                        ' that is "134".
                        sign = Me.Text.Substring(intSelStart + 1)
                        strMainText = Replace(strText1 & sign, ",", "")
                    End If
                    If dot > 0 Then
                        If Val(strMainText) = 0 Then
                            '-付き文字を0になる場合
                            signFlg = True
                        End If
                    End If
                    ' TextChanged runs here and sets selection to the formatted length minus the
                    ' previous length, which the caret rules below read.
                    Me.Text = strMainText
                Else
                    'テキストが1字しかない場合  
                    If InStr(Me.Text, "-") > 0 Then
                        '-付き一字の場合
                        signFlg = True
                        ' A lone digit becomes "0", and signFlg turns a lone "-5" into "-0".
                        Me.Text = "0"
                    Else
                        '-なし一字の場合
                        Me.Text = "0"
                    End If
                End If

                ' When the value was zero before the delete, the caret goes to the end.
                If ne = 0 Then
                    ' 0の場合
                    Me.SelectionStart = Len(Me.Text)
                ElseIf selection < -2 Then
                    ' 削除などによって文字列長の変化がマイナス２より小さいの場合
                    Me.SelectionStart = intSelStart
                Else
                    If selection = -2 Then
                        ' Example: "1,234" with the caret at 0 loses "1" and its comma, "234" is 2
                        ' shorter, and the caret stays at 0; with a '-' in front the matching
                        ' start is 1.
                        If (dot > 0 AndAlso intSelStart = 1) OrElse (dot <= 0 AndAlso intSelStart = 0) Then
                            Me.SelectionStart = intSelStart
                        ElseIf ",".Equals(strText2) Then
                            ' A deleted comma also took the digit after it, so the caret stays
                            ' where it was.
                            Me.SelectionStart = intSelStart
                        Else
                            ' Otherwise a comma before the caret vanished: "1,234,567" with the
                            ' caret at 3 gives "124,567", and the caret goes to 2, after "12".
                            Me.SelectionStart = intSelStart - 1
                        End If
                    ElseIf selection = -1 Then
                        If ",".Equals(strText2) Then
                            ' Example: "12,345" with the caret at 2, on the comma, drops "3" and
                            ' gives "1,245" (1 shorter); the caret goes to 3, after "1,2".
                            Me.SelectionStart = intSelStart + 1
                        Else
                            Me.SelectionStart = intSelStart
                        End If
                    ElseIf selection = 0 Then
                        ' Length unchanged, e.g. "5" with the caret at 0 becomes "0": the caret
                        ' moves past the new character.
                        Me.SelectionStart = intSelStart + 1
                    End If
                End If
            ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                ' Caret before the decimal digit: that digit becomes 0, e.g. "12.5" becomes
                ' "12.0".
                If intSelStart = Len(Me.Text) - 1 Then
                    strText1 = Me.Text.Substring(0, intSelStart)
                    If InStr(Me.Text, "-") > 0 AndAlso Val(Replace(strText1 & "0", ",", "")) = 0 Then
                        '-付きゼロになる場合
                        signFlg = True
                    End If
                    Me.Text = strText1 & "0"
                    Me.SelectionStart = Len(Me.Text) - 1
                    Exit Sub
                ElseIf intSelStart = Len(Me.Text) - 2 Then
                    strText1 = Me.Text.Substring(0, intSelStart)
                    If InStr(Me.Text, "-") > 0 AndAlso Val(Replace(strText1 & ".0", ",", "")) = 0 Then
                        '-付きゼロになる場合
                        signFlg = True
                    End If
                    Me.Text = strText1 & ".0"
                    Me.SelectionStart = Len(Me.Text) - 2
                    Exit Sub
                ElseIf Len(Me.Text) = 3 AndAlso intSelStart = 0 Then
                    strText1 = Me.Text.Substring(intSelStart + 1)
                    Me.Text = "0" & strText1
                    Me.SelectionStart = 1
                    Exit Sub
                ElseIf Len(Me.Text) = 4 AndAlso intSelStart = 1 AndAlso ne <= 0 Then
                    strText1 = Me.Text.Substring(intSelStart + 1)
                    If Val("-0" & strText1) = 0 Then
                        signFlg = True
                    End If
                    Me.Text = "-0" & strText1
                    Me.SelectionStart = 2
                    Exit Sub
                End If
                ' strBuf skips the character after the deleted one and is used when the deleted
                ' character is a comma; sign holds everything after the deleted character.
                strText1 = Me.Text.Substring(0, intSelStart)
                strBuf = Me.Text.Substring(intSelStart + 2)
                strText2 = Me.Text.Substring(intSelStart, 1)
                sign = Me.Text.Substring(intSelStart + 1)

                If ",".Equals(strText2) Then
                    strMainText = Replace(strText1 & strBuf, ",", "")
                Else
                    strMainText = Replace(strText1 & sign, ",", "")
                End If

                If Val(strMainText) = 0 AndAlso InStr(Me.Text, "-") > 0 Then
                    '-付きゼロになる場合
                    signFlg = True
                End If

                Me.Text = strMainText

                ' When the value was zero before the delete, the caret goes before ".0".
                If ne = 0 Then
                    Me.SelectionStart = Len(Me.Text) - 2
                ElseIf selection < -2 Then
                    Me.SelectionStart = intSelStart
                Else
                    If selection = -2 Then
                        If (dot > 0 AndAlso intSelStart = 1) OrElse (dot <= 0 AndAlso intSelStart = 0) Then
                            Me.SelectionStart = intSelStart
                        ElseIf ",".Equals(strText2) Then
                            Me.SelectionStart = intSelStart
                        Else
                            ' Example: "1,234.5" with the caret at 2 removes "2" to give "134.5";
                            ' selection is -2 and the caret goes to 1, after "1".
                            Me.SelectionStart = intSelStart - 1
                        End If
                    ElseIf selection = -1 Then
                        If ",".Equals(strText2) Then
                            Me.SelectionStart = intSelStart + 1
                        Else
                            Me.SelectionStart = intSelStart
                        End If

                    ElseIf selection = 0 Then
                        Me.SelectionStart = intSelStart + 1
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#End Region

#Region "Control.KeyPress"

    ''' <summary>
    ''' キーが押された時、入力された文字に応じてテキストを処理する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '選択開始位置を取得
        Dim intSelSta As Integer = Me.SelectionStart
        Dim strBuf As String = String.Empty    '文字列バッファ
        Dim strText As String = String.Empty  '貼り付け用の文字列
        Dim dText As String = String.Empty  'クリップボードの文字列
        Dim retText As String = String.Empty
        Dim intMaxLen As Integer = 0
        ' Text before any paste rewrite, used to put it back when nothing usable is pasted.
        Dim strPasteOld As String = Me.Text

        '小数点を最後に入力した場合
        If Me.TextFormat = DataFormat.SyouSuu AndAlso Not "".Equals(Me.Text) _
        AndAlso ".".Equals(e.KeyChar) Then
            ' In decimal format '.' does not insert a second point; it moves the caret before the
            ' decimal digit. In integer format, or on empty text, '.' reaches the last branch and
            ' is rejected.
            Me.SelectionStart = Len(Me.Text) - 1
            e.Handled = True
            Exit Sub
        End If

        '-+キーの処理
        If Me.ValueSign = DataType.NoControl Then
            '＋キーを押す場合
            If "+".Equals(e.KeyChar) Then
                '-符号付きテキストの場合
                If InStr(Me.Text, "-") > 0 Then
                    '入力された文字列->値
                    Me.Text = Math.Abs(ne)
                    ' The '-' is gone, so the caret shifts left one; the new text came from ne,
                    ' which KeyDown's maxlen set for this keystroke.
                    If intSelSta >= 1 Then
                        Me.SelectionStart = intSelSta - 1
                    Else
                        Me.SelectionStart = 0
                    End If
                Else
                    ' '+' on empty text gives zero, which TextChanged shows as "0.0" in decimal
                    ' format.
                    If "".Equals(Me.Text) Then
                        Me.Text = 0
                        Me.SelectionStart = 1
                    End If
                End If
                ' '+' is consumed in every case here; on positive text it changes nothing. Outside
                ' NoControl it falls to the last branch and is rejected.
                e.Handled = True
                Exit Sub
            End If
            'テキストは空の場合にマイナスキーを押される場合
            If ("-".Equals(e.KeyChar) AndAlso "".Equals(Me.Text)) Then
                ' signFlg keeps the sign when TextChanged formats "-0", or "-0.0" in decimal
                ' format.
                signFlg = True
                Me.Text = "-0"
                Me.SelectionStart = 2
                e.Handled = True
                Exit Sub
            End If
        End If

        'テキストは空ではない場合にマイナスキーを押す、現在の値をマイナス値にする
        If "-".Equals(e.KeyChar) AndAlso "".Equals(Me.Text) = False Then
            ' '-' only turns the value negative; an already negative text is unchanged, and in
            ' Positive or Negative mode nothing happens. Example: "1,234" with the caret at 3
            ' becomes "-1,234" with the caret at 4.
            ne = Val(Replace(Me.Text, ",", ""))
            If ne > 0 AndAlso Me.ValueSign = DataType.NoControl Then
                Me.Text = "-" & CStr(ne)
                Me.SelectionStart = intSelSta + 1
            ElseIf ne = 0 AndAlso InStr(Me.Text, "-") <= 0 AndAlso Me.ValueSign = DataType.NoControl Then
                ' A zero without sign becomes negative zero; signFlg keeps "-0" through
                ' TextChanged.
                signFlg = True
                Me.Text = "-" & CStr(ne)
                Me.SelectionStart = intSelSta + 1
            End If
            e.Handled = True
            Exit Sub
        End If

        'バックスペースが押された時
        If e.KeyChar = ChrW(8) Then
            'その時の状況を判断し、処理を実行
            backSpace(intSelSta)
            ' Backspace is marked handled and carried out by backSpace instead of the base box.
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) Then

            '選択開始位置を記録する
            Me.oldselection = Me.SelectionStart
            ' Cleared so a plain digit is placed by the simple shift in numSelection; both are
            ' filled below only when a selection is replaced.
            Me.selectText = String.Empty
            Me.textString = String.Empty

            '選択文字がない場合
            If "".Equals(Me.SelectedText) Then
                ' No selection: numkey decides whether the base box may insert the digit.
                numkey(intSelSta, e)
            Else
                'MaxLength以上入力文字省くがある場合
                If Len(Me.Text) >= Me.MaxLength Then
                    ' At full length, a selection holding only a sign, point or comma frees no
                    ' digit space, so the key is refused.
                    If (Me.SelectedText = "-") <> False OrElse (Me.SelectedText = ".") <> False OrElse (Me.SelectedText = ",") <> False Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                '選択文字の中にドットはある場合
                If InStr(Me.SelectedText, ".") > 0 Then
                    Dim txtLeft As String = String.Empty
                    Dim txtRight As String = String.Empty
                    Dim intSign As Integer = 0
                    Dim inputText As String = String.Empty
                    e.Handled = True
                    ' The digit replaces the selection and the point is written back after it; at
                    ' full length one more character left of the selection is dropped. Example:
                    ' "12.5" with "2.5" selected at 1 and key 7 gives "17.", shown as "17.0".
                    If intSelSta > 0 AndAlso Len(Me.Text) >= Me.MaxLength Then
                        txtLeft = Me.Text.Substring(0, intSelSta - 1)
                    ElseIf intSelSta = 0 Then
                        txtLeft = ""
                    Else
                        txtLeft = Me.Text.Substring(0, intSelSta)
                    End If
                    txtRight = Me.Text.Substring(intSelSta + Len(Me.SelectedText))
                    intSign = InStr(Me.Text, "-")
                    inputText = txtLeft & e.KeyChar & "." & txtRight
                    If Val(inputText) = 0 AndAlso intSign > 0 Then
                        signFlg = True
                    End If
                    Me.Text = inputText

                    ' The caret ends before the point and decimal digit.
                    Me.SelectionStart = Len(Me.Text) - 2
                    Exit Sub
                End If
                '選択文字の中にドットはない場合
                e.Handled = False
                ' A selection without a point is replaced by the base box; this snapshot of the
                ' length outside the selection, the selection and the whole text lets TextChanged
                ' call numSelection to put back a lost '-' and place the caret.
                Me.numkeyFlg = True '数字を入力した状態
                Me.changeNewlen = Len(Me.Text) - Len(Me.SelectedText)
                Me.selectText = Me.SelectedText
                Me.textString = Me.Text
            End If
            '以下、Ctrl+A、Ctrl+C、Ctrl+V、Ctrl+X、Ctrl+Zの処理
        ElseIf e.KeyChar = ChrW(1) Then
            ' Ctrl+A selects all.
            Me.SelectAll()
        ElseIf e.KeyChar = ChrW(3) Then
            ' Ctrl+C goes on to the base box.
            e.Handled = False
        ElseIf e.KeyChar = ChrW(22) Then

            ' Ctrl+V: the clipboard text is filtered, trimmed to the digit budget and written back
            ' to the clipboard before the box's own paste runs.
            If String.IsNullOrEmpty(Clipboard.GetText) = False Then
                'Textが0の場合、上書き
                RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                ' In decimal format, or when the text is zero, the text becomes "0" and is
                ' selected so the paste replaces all of it; with TextChanged detached the "0" is
                ' not reformatted first.
                If Me.TextFormat = DataFormat.SyouSuu OrElse Me.Text.Equals("0") OrElse Me.Text.Equals("0.0") Then
                    Me.Text = "0"
                    Me.SelectAll()
                End If
                'テキスト変更イベントを再開
                AddHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged

                '現在のクリップボードから取得するデータ
                dText = Clipboard.GetText

                ' Kept are digits, '.', '-' and the full-width point and minus; Char.IsDigit also
                ' accepts full-width digits, and StrConv with Narrow turns the full-width
                ' characters into ASCII. Other characters are dropped.
                For i As Integer = 1 To Len(dText)
                    strBuf = Mid(dText, i, 1)
                    'テキストが数字または".","．","-","－"の場合、半角に変換
                    If Char.IsDigit(CChar(strBuf)) OrElse strBuf.Equals(".") OrElse strBuf.Equals("．") OrElse strBuf.Equals("-") OrElse strBuf.Equals("－") Then
                        strBuf = StrConv(strBuf, VbStrConv.Narrow)
                    Else
                        strBuf = ""
                    End If

                    ' Positive mode drops every minus sign.
                    If strBuf.Equals("-") AndAlso Me.ValueSign = DataType.Positive Then
                        strBuf = ""
                    End If

                    strText = strText & strBuf
                Next

            End If

            'MaxLengthチェック、オーバーフロー検査
            If Me.ValueSign <> DataType.Positive Then
                'マイナス値を扱う場合、判定上は-を含めない
                If String.IsNullOrEmpty(Me.SelectedText) Then
                    ' The room left is oldMaxLength minus the digits already in the text, commas
                    ' not counted, with the '-' in the text counted back by +1. Example: budget 6
                    ' and "1,234" leave 2, so pasting "98765" keeps "98".
                    If String.IsNullOrEmpty(Me.Text) Then
                        intMaxLen = oldMaxLength
                    ElseIf Me.Text.Contains("-") Then
                        '現在のテキストが"-"を含む場合、符号分を加える
                        intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length + 1
                    Else
                        intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length
                    End If
                    If strText.Replace("-", "").Length > intMaxLen Then
                        If strText.Contains("-") Then
                            ' A '-' in the pasted string gets one extra character so it does not
                            ' use up a digit.
                            retText = strText.Substring(0, intMaxLen + 1)
                        Else
                            retText = strText.Substring(0, intMaxLen)
                        End If
                    Else
                        retText = strText
                    End If
                Else
                    If Me.SelectedText.Contains("-") Then
                        ' The digits under the selection are freed, since the paste replaces them.
                        intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length + Replace(Me.SelectedText, ",", "").Length
                    ElseIf Me.Text.Contains("-") Then
                        '現在のテキストが"-"を含む場合、符号分を加える
                        intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length + Replace(Me.SelectedText, ",", "").Length + 1
                    Else
                        intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length + Replace(Me.SelectedText, ",", "").Length
                    End If
                    If strText.Replace("-", "").Length > intMaxLen Then
                        If strText.Contains("-") Then
                            retText = strText.Substring(0, intMaxLen + 1)
                        Else
                            retText = strText.Substring(0, intMaxLen)
                        End If
                    Else
                        retText = strText
                    End If
                End If
            ElseIf Me.Text.Equals("0") OrElse Me.Text.Equals("0.0") OrElse String.IsNullOrEmpty(Me.Text) Then
                '値が0または""場合の処理
                If Me.TextFormat = DataFormat.SyouSuu Then
                    ' Example with budget 5: "123456.7" is longer than 6, so only "1234" is kept;
                    ' shorter strings are kept whole.
                    If strText.Contains(".") Then
                        If strText.Length > oldMaxLength + 1 Then
                            intMaxLen = oldMaxLength - 1
                        Else
                            intMaxLen = strText.Length
                        End If
                        retText = strText.Substring(0, intMaxLen)
                    Else
                        ' Without a point at most budget-1 digits are kept, leaving room for the
                        ' decimal digit: budget 5 keeps "1234" of "123456", shown as "1,234.0".
                        If strText.Length > oldMaxLength - 1 Then
                            intMaxLen = oldMaxLength - 1
                        Else
                            intMaxLen = strText.Length
                        End If
                        retText = strText.Substring(0, intMaxLen)
                    End If
                Else
                    ' Integer format keeps up to the full budget.
                    intMaxLen = oldMaxLength
                    If strText.Length > intMaxLen Then
                        retText = strText.Substring(0, intMaxLen)
                    Else
                        retText = strText
                    End If
                End If
            ElseIf String.IsNullOrEmpty(Me.SelectedText) Then
                '現在のテキストを引いた残りの最大長
                intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length
                ' Example: budget 6 and text "12" leave room for 4 pasted digits.
                If strText.Length > intMaxLen Then
                    retText = strText.Substring(0, intMaxLen)
                Else
                    retText = strText
                End If
            Else
                '選択文字分を加えた残りの最大長
                intMaxLen = oldMaxLength - Replace(Me.Text, ",", "").Length + Replace(Me.SelectedText, ",", "").Length
                If strText.Length > intMaxLen Then
                    retText = strText.Substring(0, intMaxLen)
                Else
                    retText = strText
                End If
            End If

            '新しいテキストをセット
            If Not String.Empty.Equals(retText) Then
                ' With e.Handled left False the keystroke reaches the box's own paste, which
                ' inserts this trimmed text; the clipboard keeps the trimmed text afterwards.
                Clipboard.SetText(retText)
            Else
                ' If nothing usable is left, the paste is suppressed and the text is put back.
                e.Handled = True
                ' The "0" set above is taken back with TextChanged detached so the old text is not
                ' reformatted.
                If Not Me.Text.Equals(strPasteOld) Then
                    RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                    Me.Text = strPasteOld
                    AddHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                End If
            End If

        ElseIf e.KeyChar = ChrW(24) Then 'ctrl+x
            ' Ctrl+X goes on to the base box, as Ctrl+Z does below.
            e.Handled = False
        ElseIf e.KeyChar = ChrW(26) Then 'Ctrl+z  
            e.Handled = False
        Else
            '全部のキーをチェック、上の条件は満足しない場合、入力は全部拒否される
            e.Handled = True

        End If

    End Sub

    Private Sub CustomNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Between keystrokes MaxLength reads as the plain digit count; maxlen widens it again on
        ' the next KeyDown.
        Me.MaxLength = oldMaxLength
    End Sub
#End Region

#Region "Control.Enter"

    ''' <summary>
    ''' テキストボックスコントロールがフォーカスをもらう時、全選択選択する操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Focus by keyboard selects everything, so typing replaces the value.
        Me.SelectAll()
    End Sub
#End Region

#Region "Control.Leave"

    ''' <summary>
    ''' コントロールフォーカスを失った時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' A zero is blanked on leaving unless IsHyouji is True; oldlen restarts from empty so the
        ' next length change is measured from there.
        If Val(Replace(Me.Text, ",", "")) = 0 Then
            If Me.IsHyouji = False Then
                Me.Text = ""
                oldlen = 0
            End If
        End If
        ' Lets the mouse-up of the click that brings focus back select all.
        txtSelectFlg = True
    End Sub
#End Region

#Region "Control.EnabledChanged"

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
        ' Enabling restores the window color and native painting; disabling sets DisabledBackColor
        ' and invalidates, and the Invalidated handler then turns on UserPaint so OnPaint draws
        ' the text.
        If Me.Enabled Then
            Me.BackColor = Drawing.SystemColors.Window  '白色
            Me.SetStyle(ControlStyles.UserPaint, False)
            Exit Sub
        End If
        Me.BackColor = _disableBackColor
        Me.Invalidate()
    End Sub
#End Region

#Region "TextChanged"

    ''' <summary>
    ''' テキストが変化する時、条件に沿う変化が実行する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub CustomNumber_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
        ' Detached for the whole pass so the Text and ForeColor assignments below do not re-enter;
        ' reattached at the end.
        RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
        Dim intStart As Integer = 0
        Dim oldText As String = String.Empty
        Dim oldLenText As String = String.Empty

        'テキストが空でない場合に実行
        If Not String.Empty.Equals(Me.Text) Then
            If Me.TextFormat = DataFormat.SeyiSuu OrElse Me.TextFormat = DataFormat.SyouSuu Then

                intStart = Me.SelectionStart
                Dim numValue As Double = 0
                ' Outside Positive mode with a '-' present, numValue is the magnitude; the sign is
                ' put back after formatting.
                If Me.ValueSign = DataType.Positive OrElse Me.Text.Contains("-") = False Then
                    numValue = Val(Replace(Me.Text, ",", ""))
                Else
                    numValue = Val(Replace(Me.Text.Replace("-", ""), ",", ""))
                End If

                ' oldText decides below whether the sign returns; both saved values are written
                ' back after the color change.
                oldText = Me.Text
                oldLenText = oldlen
                ' Negative color for a signed text in NoControl mode and for any text in Negative
                ' mode; otherwise black, whatever ForeColor was set to.
                If useNegativeColorFlg AndAlso (((numValue < 0 OrElse Me.Text.Contains("-")) AndAlso Me.ValueSign = DataType.NoControl) _
                OrElse Me.ValueSign = DataType.Negative) Then
                    RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                    Me.ForeColor = NegativeColor
                ElseIf useNegativeColorFlg AndAlso numValue = 0 AndAlso (Me.ValueSign = DataType.Negative OrElse signFlg) Then
                    RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                    Me.ForeColor = NegativeColor
                Else
                    RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                    Me.ForeColor = System.Drawing.Color.Black
                End If

                Me.Text = oldText
                oldlen = CInt(oldLenText)

                If Me.TextFormat = DataFormat.SeyiSuu Then
                    ' A Negative-mode zero, or a zero flagged by signFlg, becomes "-0"; otherwise
                    ' any fraction is cut off and digits are grouped, e.g. 1234567.8 becomes
                    ' "1,234,567".
                    If (Me.ValueSign = DataType.Negative AndAlso numValue = 0) OrElse signFlg Then
                        Me.Text = "-0"
                    Else
                        numValue = Fix(numValue)
                        Me.Text = Format(numValue, "###,##0")
                    End If
                ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                    If (Me.ValueSign = DataType.Negative AndAlso numValue = 0) OrElse signFlg Then
                        Me.Text = "-0.0"
                    Else
                        ' One decimal digit with grouping, e.g. 1234.56 becomes "1,234.6" and 5
                        ' becomes "5.0".
                        Me.Text = Format(numValue, "###,##0.0")
                    End If
                End If

                ' The sign comes back when the old text had one or in Negative mode, but not in
                ' Positive mode: "-1234" becomes "1,234" above and "-1,234" here.
                If Me.ValueSign <> DataType.Positive AndAlso (oldText.Contains("-") = True OrElse Me.ValueSign = DataType.Negative) AndAlso InStr(Me.Text, "-") <= 0 Then
                    Me.Text = "-" & Me.Text
                End If

                ' signFlg counts for one pass only.
                signFlg = False

                newlen = Len(Me.Text)
                ' selection is the formatted length minus the length after the previous pass;
                ' Delete, Backspace, add and minus read it right after they assign Text.
                selection = newlen - oldlen

                oldlen = newlen

                If numkeyFlg Then
                    If selection < 0 Then
                        ' A shrinking replacement sends numSelection down its selection-replace
                        ' branch.
                        selectText = "0"
                    End If

                    Me.numkeyFlg = False
                    ' numSelection uses the caret from before the digit went in; oldselection then
                    ' takes this pass's caret for the next edit.
                    Call numSelection(oldselection)
                End If
                oldselection = intStart
            End If
        End If

        ' Empty text resets the length and caret baselines.
        If String.Empty.Equals(Me.Text) Then
            newlen = Len(Me.Text)
            oldlen = 0
            oldselection = 0
        End If

        ' Covers text set from code while unfocused: a zero is blanked unless IsHyouji is True.
        If _isHyouji = False AndAlso Val(Replace(Me.Text, ",", "")) = 0 AndAlso Me.Focused = False Then
            Me.Text = ""
            oldlen = 0
        End If

        ' Value comes from Val on the text without commas; empty text gives 0.
        _textValue = Val(Replace(Me.Text, ",", ""))

        AddHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
    End Sub

    Dim selectText As String = String.Empty
    Dim textString As String = String.Empty

    ''' <summary>
    ''' 再計算後の文字列長を記録
    ''' </summary>
    ''' <param name="intSelStart"></param>
    ''' <remarks></remarks>
    Private Sub numSelection(ByVal intSelStart As Integer)
        ' Plain digit insert: the caret moves by the length change. Example: "999" with the caret
        ' at 3 and key 9 becomes "9,999", selection is 2, and the caret goes to 5, the end.
        If "".Equals(Me.selectText) Then
            Me.SelectionStart = intSelStart + selection
        ElseIf "".Equals(Me.selectText) = False AndAlso changeNewlen <> 0 Then
            Dim dot As Integer = 0
            Dim delvar As Integer = 0

            dot = InStr(Me.selectText, "-")
            ' delvar is the text length outside the selection before the digit went in.
            delvar = Len(Me.textString) - Len(Me.selectText)
            ' The replaced selection held the '-', which the base box's replacement removed; it is
            ' prefixed again without reformatting, since TextChanged stays detached during this
            ' call.
            If dot > 0 Then
                'テキストに-はない場合
                If InStr(Me.Text, "-") <= 0 Then
                    Me.Text = "-" & Me.Text
                End If
                If useNegativeColorFlg Then
                    If Me.ValueSign = DataType.NoControl OrElse Me.ValueSign = DataType.Negative Then
                        RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                        Me.ForeColor = NegativeColor
                    End If
                End If
            End If

            ' The sign was outside the selection and the result is zero, so negative zero is
            ' written directly.
            If InStr(Me.textString, "-") > 0 AndAlso dot <= 0 AndAlso Val(Me.Text) = 0 Then
                If Me.TextFormat = DataFormat.SeyiSuu Then
                    Me.Text = "-0"
                ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                    Me.Text = "-0.0"
                End If
                If useNegativeColorFlg Then
                    If Me.ValueSign = DataType.NoControl OrElse Me.ValueSign = DataType.Negative Then
                        RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                        Me.ForeColor = NegativeColor
                    End If
                End If
            End If

            ' Zero value: the caret goes to the end, or before ".0".
            If Val(Me.Text) = 0 Then
                If Me.TextFormat = DataFormat.SeyiSuu Then
                    Me.SelectionStart = Len(Me.Text)
                ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                    Me.SelectionStart = Len(Me.Text) - 2
                End If
            Else
                If dot > 0 Then
                    ' A selection holding '-' starts at 0, so delvar is the untouched tail;
                    ' counting it back from the end lands after the typed digit: "-1,234" with
                    ' "-1" replaced by 5 gives "-5,234" and caret 6 - 4 = 2.
                    Me.SelectionStart = Len(Me.Text) - delvar
                ElseIf intSelStart + oldlen - changeNewlen > 0 Then
                    ' oldlen now holds the new formatted length, so oldlen - changeNewlen is the
                    ' net characters added: "12,345" with "3" at 3 replaced by 9 gives "12,945"
                    ' and caret 3 + 6 - 5 = 4.
                    Me.SelectionStart = intSelStart + oldlen - changeNewlen
                Else
                    Me.SelectionStart = intSelStart
                End If
            End If

        End If

    End Sub
#End Region

#Region "プラス、マイナス、バックスペース、数値キーの操作の処理"

#Region "プラス処理"

    ''' <summary>
    ''' プラス処理
    ''' </summary>
    ''' <param name="intSelStart">選択開始位置</param>
    ''' <remarks></remarks>
    Private Sub add(ByVal intSelStart As Integer)
        Dim intSign As Integer = 0
        Dim intselsta As Integer = 0

        ' Steps by 1 in integer format; in decimal format by 0.1 when the caret is on the decimal
        ' digit or at the end, else by 1.
        ne = Val(Replace(Me.Text, ",", ""))
        intSign = InStr(Me.Text, "-")
        ' With the caret before the '-' of a non-positive text nothing happens.
        If (ne > 0) OrElse (InStr(Me.Text, "-") <= 0) OrElse (intSelStart <> 0) Then
            'オーバーフローチェック
            If ne = Val(Me.maxValue) Then
                Dim dMaxTextLen As Integer = 0
                dMaxTextLen = Len(Me.Text)
                Me.Text = Me.minValue
                '符号-が持ってないテキスト符号-がある文字列と一緒に判断を行う必要がある
                If Me.ValueSign = DataType.NoControl Then
                    ' In NoControl the caret moves by the length change of the wrap.
                    intselsta = intSelStart + selection
                ElseIf Me.ValueSign = DataType.Positive OrElse Me.ValueSign = DataType.Negative Then
                    If Me.TextFormat = DataFormat.SeyiSuu Then
                        ' In Positive and Negative modes the caret keeps its place counted from
                        ' the end of the text.
                        If dMaxTextLen = intSelStart Then
                            intselsta = Len(Me.Text)
                        Else
                            intselsta = Len(Me.Text) - 1
                        End If
                    ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                        If dMaxTextLen = intSelStart Then
                            intselsta = Len(Me.Text)
                        ElseIf dMaxTextLen - 1 = intSelStart Then
                            intselsta = Len(Me.Text) - 1
                        ElseIf dMaxTextLen - 2 = intSelStart Then
                            intselsta = Len(Me.Text) - 2
                        Else
                            intselsta = Len(Me.Text) - 3
                        End If
                    End If
                End If
                Me.SelectionStart = intselsta
                Exit Sub
            End If

            If Me.TextFormat = DataFormat.SeyiSuu Then
                ' TextChanged formats the result and sets selection: "999" becomes "1,000",
                ' selection is 2, and a caret at 3 goes to 5.
                Me.Text = CStr(ne + 1)

                ' Example: "-1,000" becomes "-999", selection is -2, and a caret near the start
                ' goes behind the sign.
                If selection = -2 AndAlso intSelStart <= 3 Then
                    intselsta = 1
                ElseIf ne = -1 Then
                    If Me.ValueSign <> DataType.Negative Then
                        intselsta = intSelStart - 1
                    Else
                        intselsta = intSelStart
                    End If
                ElseIf ne = 0 AndAlso intSign > 0 Then
                    intselsta = intSelStart - 1
                ElseIf selection = -1 AndAlso intSelStart < 2 Then
                    intselsta = 1
                Else
                    intselsta = intSelStart + selection
                End If
                Me.SelectionStart = intselsta
            ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                If intSelStart >= Len(Me.Text) - 1 Then
                    ' TextChanged's one-decimal format rounds away the binary error of adding 0.1
                    ' as a Double.
                    Me.Text = CStr(Convert.ToDouble(ne) + 0.1)
                    intselsta = intSelStart + selection
                Else

                    ' A step past maxValue stops at it.
                    If Convert.ToDouble(ne + 1) > Val(Me.maxValue) Then
                        Me.Text = maxValue
                    ElseIf ne > -1 AndAlso ne < 0 Then
                        If Me.ValueSign = DataType.NoControl Then
                            Dim array() As String = Split(Me.Text, ".")
                            Me.Text = "1" & "." & array(1)
                        ElseIf Me.ValueSign = DataType.Negative Then
                            ' In Negative mode the value stops at "-0.0".
                            Me.Text = "-0.0"
                        End If
                    ElseIf ne > -2 AndAlso ne < -1 Then
                        If Me.ValueSign = DataType.NoControl Then
                            Dim array() As String = Split(Me.Text, ".")
                            Me.Text = "0" & "." & array(1)
                        ElseIf Me.ValueSign = DataType.Negative Then
                            Me.Text = "-0.0"
                        End If
                    Else
                        Me.Text = CStr(ne + 1)
                    End If

                    If selection = -2 AndAlso intSelStart <= 3 Then
                        intselsta = 1
                    ElseIf selection = -1 AndAlso ne + 1 <= -1 AndAlso intSelStart < 2 Then
                        intselsta = 1
                    ElseIf selection = -1 AndAlso ne + 1 > -1 AndAlso intSelStart < 2 Then
                        intselsta = 0
                    Else
                        intselsta = intSelStart + selection
                    End If
                End If
                Me.SelectionStart = intselsta
            End If

        End If
    End Sub
#End Region

#Region "マイナス処理"

    ''' <summary>
    ''' マイナス処理
    ''' </summary>
    ''' <param name="intSelStart">選択開始位置</param>
    ''' <remarks></remarks>
    Private Sub minus(ByVal intSelStart As Integer)

        Dim intNewSelSta As Integer = 0
        ne = Val(Replace(Me.Text, ",", ""))

        ' With the caret before the '-' of a non-positive text nothing happens.
        If (ne > 0) OrElse (InStr(Me.Text, "-") <= 0) OrElse (intSelStart <> 0) Then
            'オーバーフローチェック
            If ne = Val(Me.minValue) Then
                Dim dMaxTextLen As Integer = 0
                dMaxTextLen = Len(Me.Text)
                Me.Text = Me.maxValue
                '符号-が持ってない場合
                If Me.ValueSign = DataType.NoControl Then
                    intNewSelSta = intSelStart + selection
                ElseIf Me.ValueSign = DataType.Positive OrElse Me.ValueSign = DataType.Negative Then
                    If Me.TextFormat = DataFormat.SeyiSuu Then
                        If dMaxTextLen = intSelStart Then
                            intNewSelSta = Len(Me.Text)
                        Else
                            intNewSelSta = Len(Me.Text) - 1
                        End If
                    ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                        If dMaxTextLen = intSelStart Then
                            intNewSelSta = Len(Me.Text)
                        ElseIf dMaxTextLen - 1 = intSelStart Then
                            intNewSelSta = Len(Me.Text) - 1
                        ElseIf dMaxTextLen - 2 = intSelStart Then
                            intNewSelSta = Len(Me.Text) - 2
                        Else
                            intNewSelSta = Len(Me.Text) - 3
                        End If
                    End If
                End If
                Me.SelectionStart = intNewSelSta
                Exit Sub
            End If

            If Me.TextFormat = DataFormat.SeyiSuu Then
                ' TextChanged sets selection: "1,000" becomes "999", selection is -2, and a caret
                ' near the start goes to 0.
                Me.Text = CStr(ne - 1)
                If selection = -2 AndAlso intSelStart <= 2 Then
                    intNewSelSta = 0
                ElseIf selection = -1 AndAlso intSelStart = 0 Then
                    intNewSelSta = 0
                Else
                    intNewSelSta = intSelStart + selection
                End If
                Me.SelectionStart = intNewSelSta
            ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                If intSelStart >= Len(Me.Text) - 1 Then
                    ' TextChanged's one-decimal format rounds away the binary error of subtracting
                    ' 0.1 as a Double.
                    Me.Text = CStr(Convert.ToDouble(ne) - 0.1)
                    intNewSelSta = intSelStart + selection
                Else
                    ' A step below minValue stops at it.
                    If Convert.ToDouble(ne - 1) < Val(Me.minValue) Then
                        Me.Text = minValue
                    ElseIf ne < 1 AndAlso ne > 0 Then
                        If Me.ValueSign = DataType.NoControl Then
                            Dim array() As String = Split(Me.Text, ".")
                            Me.Text = "-1" & "." & array(1)
                        ElseIf Me.ValueSign = DataType.Positive Then
                            ' In Positive mode the value stops at "0.0".
                            Me.Text = "0.0"
                        End If
                    Else
                        Me.Text = CStr(ne - 1)
                    End If

                    If selection = -2 AndAlso intSelStart <= 2 Then
                        intNewSelSta = 0
                    ElseIf selection = -1 AndAlso intSelStart < 2 Then
                        intNewSelSta = 0
                    Else
                        intNewSelSta = intSelStart + selection
                    End If
                End If
                Me.SelectionStart = intNewSelSta
            End If
        End If
    End Sub
#End Region

#Region "バックスペースキー押下の処理"

    ''' <summary>
    ''' バックスペースキー押下の処理
    ''' </summary>
    ''' <param name="intSelStart">選択開始位置</param>
    ''' <remarks></remarks>
    Private Sub backSpace(ByVal intSelStart As Integer)

        ' A selection is removed by selectDelete, as Delete does.
        If Not "".Equals(Me.SelectedText) Then
            selectDelete(intSelStart)
        Else

            'テキストを数字に変換
            ne = Val(Replace(Me.Text, ",", ""))

            ' Caret at 0: nothing lies to its left.
            If intSelStart <> 0 Then
                '0以外の場合
                If (ne > 0) OrElse (InStr(Me.Text, "-") <= 0) OrElse (intSelStart <> 1) Then

                    Dim arrayOfText() As String   '小数点で分ける
                    Dim strBuf As String = String.Empty    '文字列バッファ
                    Dim strText1 As String = String.Empty
                    Dim strText2 As String = String.Empty
                    Dim resultText As String = String.Empty
                    Dim textLen As Integer = 0          '文字列の長さ
                    Dim dot As Integer = 0          '符号の位置
                    ' Integer part and fraction, commas removed.
                    arrayOfText = Split(Replace(Me.Text, ",", ""), ".")
                    textLen = Len(Me.Text)

                    '符号-が含まれるか
                    dot = InStr(Me.Text, "-")

                    If Me.TextFormat = DataFormat.SeyiSuu Then
                        strBuf = Me.Text.Substring(intSelStart - 1, 1)

                        ' The character before the caret is a comma: the comma and the digit
                        ' before it go, so "1,234" with the caret at 2 gives "234".
                        If ",".Equals(strBuf) Then
                            strText1 = Me.Text.Substring(0, intSelStart - 2)
                            strText2 = Me.Text.Substring(intSelStart - 1)
                            resultText = Replace(strText1 & strText2, ",", "")
                        Else
                            strText1 = Me.Text.Substring(0, intSelStart - 1)
                            strText2 = Me.Text.Substring(intSelStart)
                            ' Removing the last digit, or leaving only "-", gives "0"; signFlg
                            ' turns the latter into "-0".
                            If strText1 & strText2 = "" Then
                                resultText = "0"
                            ElseIf strText1 & strText2 = "-" Then
                                resultText = "0"
                            Else
                                resultText = Replace(strText1 & strText2, ",", "")
                            End If
                        End If

                        '符号"-"があり、且つ0になるの場合判定フラグをtrue
                        If Val(resultText) = 0 AndAlso dot > 0 Then
                            signFlg = True
                        End If

                        Me.Text = resultText

                        'テキストを削除する場合にカーソル配置
                        If selection < -2 Then
                            ' A large shrink puts the caret at the start, behind a sign if any.
                            If dot > 0 Then
                                Me.SelectionStart = 1
                            Else
                                Me.SelectionStart = 0
                            End If
                        ElseIf selection = -2 Then
                            'カーソルが符号(-)に
                            If (dot > 0 AndAlso intSelStart = 2) OrElse (dot <= 0 AndAlso intSelStart = 1) Then
                                ' The caret was right behind the first digit, so it goes to the
                                ' start.
                                Me.SelectionStart = intSelStart - 1
                            Else
                                ' Example: "1,234" with the caret at 5 removes "4" to give "123",
                                ' selection is -2, and the caret goes to 3, the end.
                                Me.SelectionStart = intSelStart + selection
                            End If
                        ElseIf selection = -1 Then
                            ' One character shorter: the caret steps left one.
                            Me.SelectionStart = intSelStart + selection
                        Else
                            ' Same length, e.g. "5" becomes "0": the caret stays.
                            Me.SelectionStart = intSelStart
                        End If
                    ElseIf Me.TextFormat = DataFormat.SyouSuu Then
                        ' Caret at the end: the decimal digit becomes 0, e.g. "12.5" becomes
                        ' "12.0" with the caret before "0".
                        If intSelStart = Len(Me.Text) Then
                            If Val(arrayOfText(0)) = 0 AndAlso InStr(arrayOfText(0), "-") > 0 Then
                                signFlg = True
                            End If
                            Me.Text = CStr(arrayOfText(0)) & "." & "0"
                            Me.SelectionStart = intSelStart - 1
                            Exit Sub
                        ElseIf intSelStart = Len(Me.Text) - 1 OrElse intSelStart = Len(Me.Text) - 2 Then
                            ' Caret on either side of the point: the last integer digit goes and
                            ' the point stays, e.g. "1,234.5" becomes "123.5" and "5.3" becomes
                            ' "0.3".
                            If Len(arrayOfText(0)) = 1 Then
                                resultText = Replace("0" & "." & arrayOfText(1), ",", "")
                            ElseIf ne <= 0 AndAlso Len(arrayOfText(0)) = 2 Then
                                resultText = "-0" & "." & arrayOfText(1)
                            Else
                                strBuf = arrayOfText(0).Substring(0, Len(arrayOfText(0)) - 1)
                                resultText = Replace(strBuf & "." & arrayOfText(1), ",", "")
                            End If
                            If Val(resultText) = 0 AndAlso dot > 0 Then
                                signFlg = True
                            End If
                            Me.Text = resultText
                            ' The caret ends before the point and decimal digit.
                            Me.SelectionStart = Len(Me.Text) - 2
                        Else

                            'テキストから削除する数字を隔てる
                            strBuf = Me.Text.Substring(intSelStart - 1, 1)

                            ' Caret further left: handled as in integer format, including the
                            ' comma case.
                            If ",".Equals(strBuf) Then
                                strText1 = Me.Text.Substring(0, intSelStart - 2)
                                strText2 = Me.Text.Substring(intSelStart - 1)
                                resultText = Replace(strText1 & strText2, ",", "")
                            Else
                                strText1 = Me.Text.Substring(0, intSelStart - 1)
                                strText2 = Me.Text.Substring(intSelStart)
                                resultText = Replace(strText1 & strText2, ",", "")
                            End If
                            If Val(resultText) = 0 AndAlso dot > 0 Then
                                signFlg = True
                            End If
                            Me.Text = resultText
                            If selection < -2 Then
                                If dot > 0 Then
                                    Me.SelectionStart = 1
                                Else
                                    Me.SelectionStart = 0
                                End If
                            ElseIf selection = -2 Then
                                If (dot > 0 AndAlso intSelStart = 2) OrElse (dot <= 0 AndAlso intSelStart = 1) Then
                                    Me.SelectionStart = intSelStart - 1
                                Else
                                    Me.SelectionStart = intSelStart + selection
                                End If
                            ElseIf selection = -1 Then
                                Me.SelectionStart = intSelStart + selection
                            Else
                                Me.SelectionStart = intSelStart
                            End If
                        End If
                    End If

                End If
            End If
        End If

    End Sub
#End Region

#End Region

#Region "数値キーの処理"

    ''' <summary>
    ''' 数値キーの処理
    ''' </summary>
    ''' <param name="intSelStart">選択開始位置</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub numkey(ByVal intSelStart As Integer, ByVal e As KeyPressEventArgs)

        Dim dot As Integer = 0
        Dim strBuf As String = String.Empty

        '数字に変換
        ne = Val(Replace(Me.Text, ",", ""))

        'カーソルまでの"."の位置を取得する
        dot = InStr(Me.Text.Substring(0, intSelStart), ".")

        'テキスト最大のlengthより大きい場合数字キーを押下が無効
        If Len(Me.Text) = Me.MaxLength AndAlso dot <= 0 Then
            ' Text at the widened MaxLength with the caret in the integer part: the digit is
            ' refused.
            e.Handled = True
            Exit Sub
        End If

        ' Caret after the decimal digit: no further decimals are accepted.
        If (Me.TextFormat = DataFormat.SyouSuu AndAlso intSelStart = Len(Me.Text)) Then
            e.Handled = True
            Exit Sub
        End If

        '数値が0で０になる場合
        If ne = 0 AndAlso CStr(e.KeyChar) = "0" AndAlso String.Empty.Equals(Me.Text) = False Then
            ' A zero value does not accept "0", so "00" cannot form.
            e.Handled = True
            Exit Sub
        End If

        '押下された数字は0の場合、先頭または符号の直後への0の入力を不可に
        If CStr(e.KeyChar) = "0" AndAlso String.Empty.Equals(Me.Text) = False Then
            ' A "0" at the start or right after the sign is refused, so no leading zero forms.
            If intSelStart = 0 AndAlso InStr(Me.Text, "-") <= 0 Then
                e.Handled = True
                Exit Sub
            ElseIf InStr(Me.Text, "-") > 0 Then
                If intSelStart = 0 OrElse intSelStart = 1 Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        End If


        '数値が負数で"-"の前に入力した場合、符号の後ろに入力する
        If ne <= 0 AndAlso InStr(Me.Text, "-") > 0 AndAlso intSelStart = 0 Then
            ' Caret before the '-' of a non-positive text: the digit goes right after the sign,
            ' e.g. "-12" with key 5 becomes "-512".
            e.Handled = True
            strBuf = Me.Text.Substring(1)
            Me.Text = "-" & CStr(e.KeyChar) & strBuf
            Me.SelectionStart = 1 + selection
            Exit Sub
        End If

        '小数点の後ろの部分に数字を入力する場合、直接最後の第一桁から入力開始
        If InStr(Me.Text.Substring(0, intSelStart), ".") > 0 Then
            If Me.TextFormat = DataFormat.SyouSuu Then
                ' Caret after the point: the digit replaces the decimal part, e.g. "12.5" with the
                ' caret at 3 and key 7 gives "12.7".
                strBuf = Me.Text.Substring(0, intSelStart)
                Me.Text = strBuf & CStr(e.KeyChar)
                Me.SelectionStart = Len(Me.Text)
            End If
            e.Handled = True
            Exit Sub
        End If

        '数字キーを押された場合
        numkeyFlg = True
        ' The base box inserts the digit; numkeyFlg makes the following TextChanged pass call
        ' numSelection to place the caret.
        e.Handled = False

    End Sub
#End Region

#Region "マウスイベント"

    ''' <summary>
    ''' マウスホイール操作時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Dim intSelStart As Integer = Me.SelectionStart
        If _userUporDownFlg Then
            ' maxlen sets maxValue and minValue for the wrap checks in add and minus.
            maxlen()
            '1を足す
            If e.Delta > 0 Then
                add(intSelStart)
            End If

            '1を引く
            If e.Delta < 0 Then
                minus(intSelStart)
            End If
            ' No KeyUp follows a wheel turn, so MaxLength is set back to the digit count here.
            Me.MaxLength = oldMaxLength
        End If
    End Sub

    ''' <summary>
    ''' マウスボタンが押された時、右クリックメニューを無効にする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' On right-click an empty ContextMenu is assigned in place of none or a filled one,
            ' and mouse capture is released.
            If Me.ContextMenu Is Nothing OrElse Me.ContextMenu.MenuItems.Count > 0 Then Me.ContextMenu = New System.Windows.Forms.ContextMenu()
            DirectCast(sender, Control).Capture = False
        End If
    End Sub

#End Region

#Region "基本属性を設定"

    ''' <summary>
    ''' 再描画要求時に基本属性を設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CustomNumber_Load(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

        '--------------------------
        '文字列操作関連
        '--------------------------
        'ターゲットのコントロールにCtrl+C、Ctrl+V、Ctrl+Xショートカットキーが有効にするを取得または設定します。
        Me.ShortcutsEnabled = True
        'IMEを無効にする
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        'borderのstyle
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        'コンポネントの四つの面のPaddingの設定
        Me.Padding = New System.Windows.Forms.Padding(1)
        'コンポネントのMarginを設定　
        Me.Margin = New System.Windows.Forms.Padding(3)

        '右詰め
        Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'カーソルを使用するを取得または設定します。
        Me.Cursor = System.Windows.Forms.Cursors.IBeam

        ' Runs on every Invalidated, so these settings are reapplied at each repaint request;
        ' TextChanged is detached while the first-time ForeColor is set.
        RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged

        ' First pass only: oldMaxLength comes from MaxLength as set at design time, the color from
        ' the text's sign, and oldlen and oldselection get their baselines.
        If initFlg = False Then
            oldMaxLength = Me.MaxLength
            If InStr(Me.Text, "-") > 0 AndAlso useNegativeColorFlg Then
                RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                Me.ForeColor = Me.NegativeColor
            Else
                RemoveHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged
                Me.ForeColor = System.Drawing.Color.Black
            End If
            oldlen = Len(Me.Text)
            oldselection = Me.SelectionStart
            initFlg = True
        End If

        ' UserPaint is on only while disabled, so OnPaint draws the text only then.
        If Me.Enabled Then
            Me.SetStyle(ControlStyles.UserPaint, False)
        Else
            Me.BackColor = _disableBackColor
            Me.SetStyle(ControlStyles.UserPaint, True)
        End If

        AddHandler Me.TextChanged, AddressOf Me.CustomNumber_TextChanged

    End Sub
#End Region

#Region "左クリック後、全選択文字列"

    Private Sub CustomNumber_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        '左クリックをする場合全選択
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Only the first mouse-up after Leave selects all; later clicks place the caret
            ' normally.
            If txtSelectFlg Then
                Me.SelectAll()
            End If
        End If
        txtSelectFlg = False
    End Sub
#End Region

End Class
