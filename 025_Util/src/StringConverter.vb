Option Strict On
Option Explicit On

Public Class StringConverter
    Public Enum editMode As Integer
        ZeroToSpace '0をスペース化編集をする
        ZeroToSpaceYen '0をスペース化+円表示編集をする
        ZeroToZero '0を0のまま編集をする
        ZeroToZeroYen '0を0まま+円表示編集をする
        ' 013 の帳票が使う別名: 名前に空白(Space)のあるものは0をスペース化、ほかは0のままカンマ編集(\なし)
        ZERO_TO_SPACE = ZeroToSpace : ゼロ空白 = ZeroToSpace : Spase0Ze0ToSpace = ZeroToSpace
        Normal = ZeroToZero : DelYenMark = ZeroToZero : FourDigitComma = ZeroToZero : NO = ZeroToZero : z = ZeroToZero
    End Enum
    ''' <summary>
    ''' 実質給付を含む全てのオーバーフローエラーメッセージ用定数
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared NextPageMessage As String = "次ページへ"
    Public Shared OverflowMessage As String = "オーバーフロー"
    ''' <summary>
    ''' カンマ編集をする文字列処理
    ''' モードに応じて頭に"\"を追加する
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEdit(ByVal value As String, ByVal editMode As editMode) As String

        Dim ret As String = ""
        ' There is no Case Else, so an editMode outside the four values returns "" with no yen
        ' mark.
        Select Case editMode
            Case StringConverter.editMode.ZeroToSpace, StringConverter.editMode.ZeroToSpaceYen
                ' With "#,###" a zero formats to an empty string, which is how the Space modes
                ' blank out zero. For example, 1234567 gives "1,234,567" and 0 gives "". A
                ' string that does not convert to Long throws here.
                ret = CType(value, Long).ToString("#,###")
            Case StringConverter.editMode.ZeroToZero, StringConverter.editMode.ZeroToZeroYen
                ret = CType(value, Long).ToString("#,##0")
        End Select
        ' The empty check keeps a blanked zero from becoming a lone yen mark. ZeroToZeroYen
        ' always gets the mark, so 0 gives "\0". A negative amount gives the mark before the
        ' minus sign, as in "\-5".
        If (editMode = StringConverter.editMode.ZeroToSpaceYen And Not ret.Equals("")) Or _
           editMode = StringConverter.editMode.ZeroToZeroYen Then
            ' In VB strings the backslash needs no escaping. It is the single character used
            ' here as the yen mark.
            ret = "\" & ret
        End If
        Return ret

    End Function
    ''' <summary>
    ''' 0はスペースに、それ以外は値にする
    ''' </summary>
    ''' <param name="value"></param>
    ''' <param name="editMode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditSpaceToSpace(ByVal value As String, ByVal editMode As editMode) As String

        ' value must not be Nothing, because Trim is called on it. An all-blank input gives
        ' "".
        If value.Trim.Equals("") Then
            Return ""
        Else
            Try
                Return ToCommaEdit(value, editMode)
            Catch ex As Exception
                ' An input that does not convert to a number is returned unchanged instead of
                ' raising an error.
                Return value
            End Try
        End If

    End Function
    ' value引数をShort、Int32、Int64に対応させる変換メソッド
    ''' <summary>
    ''' 0をスペースにする文字列処理 編集後は入力時(\ 先頭付与無し)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToSpace(ByVal value As Short) As String
        ' The number is passed as text and converted back to Long in ToCommaEdit. Short, Int32
        ' and Int64 all fit in a Long, so this conversion never fails.
        Return ToCommaEdit(CType(value, String), editMode.ZeroToSpace)
    End Function
    ''' <summary>
    ''' 0をスペースにする文字列処理 編集後は\ 先頭付与
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToSpaceYen(ByVal value As Short) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToSpaceYen)
    End Function
    ''' <summary>
    ''' 0を0にする文字列処理 編集後は入力時(\ 先頭付与無し)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToZero(ByVal value As Short) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToZero)
    End Function
    ''' <summary>
    ''' 0を0にする文字列処理 編集後は\ 先頭付与
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToZeroYen(ByVal value As Short) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToZeroYen)
    End Function

    ''' <summary>
    ''' 0をスペースにする文字列処理 編集後は入力時(\ 先頭付与無し)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToSpace(ByVal value As Int32) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToSpace)
    End Function
    ''' <summary>
    ''' 0をスペースにする文字列処理 編集後は\ 先頭付与
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToSpaceYen(ByVal value As Int32) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToSpaceYen)
    End Function
    ''' <summary>
    ''' 0を0にする文字列処理 編集後は入力時(\ 先頭付与無し)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToZero(ByVal value As Int32) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToZero)
    End Function
    ''' <summary>
    ''' 0を0にする文字列処理 編集後は\ 先頭付与
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToZeroYen(ByVal value As Int32) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToZeroYen)
    End Function

    ''' <summary>
    ''' 0をスペースにする文字列処理 編集後は入力時(\ 先頭付与無し)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToSpace(ByVal value As Int64) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToSpace)
    End Function
    ''' <summary>
    ''' 0をスペースにする文字列処理 編集後は\ 先頭付与
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToSpaceYen(ByVal value As Int64) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToSpaceYen)
    End Function
    ''' <summary>
    ''' 0を0にする文字列処理 編集後は入力時(\ 先頭付与無し)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToZero(ByVal value As Int64) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToZero)
    End Function
    ''' <summary>
    ''' 0を0にする文字列処理 編集後は\ 先頭付与
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToCommaEditZeroToZeroYen(ByVal value As Int64) As String
        Return ToCommaEdit(CType(value, String), editMode.ZeroToZeroYen)
    End Function

    ''' <summary>
    ''' 「5」→「5％」変換
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function ToPercent(ByVal value As String) As String

        Dim ret As String = ""
        '0は表示しない
        If value.Equals("0") Then
            ret = ""
        Else
            ret = value & "％"
        End If

        Return ret
    End Function
    ''' <summary>
    '''「5」→「5％」変換(short用)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Public Shared Function ToPercent(ByVal value As Short) As String
        Return ToPercent(CType(value, String))
    End Function
    ''' <summary>
    '''「0」→「0％」変換(short用・)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Public Shared Function ToPercentZeroToZero(ByVal value As Short) As String
        Dim ret As String = ""
        If value = 0 Then
            ' This bypasses the blanking rule, so zero shows as "0％".
            ret = "0％"
        Else
            ret = ToPercent(CType(value, String))
        End If
        Return ret
    End Function
    ''' <summary>
    ''' 「5.5」→「5.5%」変換(float用)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToPercent(ByVal value As Single) As String

        Return ToPercent(CType(value, String))

    End Function
    ''' <summary>
    ''' 「5」→「5.0%」変換(float用)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToPercentFirstDecimal(ByVal value As Single) As String

        ' For example, 5 gives "5.0％" and 5.55 gives a one-decimal rounded value. The percent
        ' sign is full-width.
        Return ToPercent(value.ToString("#0.0"))

    End Function
    ''' <summary>
    ''' 「5」→「5.00%」変換(float用)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToPercentSecondDecimal(ByVal value As Single) As String

        Return ToPercent(value.ToString("#0.00"))

    End Function
    ''' <summary>
    ''' ToZipCode
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToZipCode(ByVal value As String) As String

        Dim ret As String = ""
        '「value」が空なら''でリターン
        If value.Equals("") Then
            ret = ""
        Else
            ' Leading zeros are dropped by the Integer conversion and restored by the format.
            ' For example, "1000001" gives "100-0001" and "123" gives "000-0123". More than 7
            ' digits put the extra digits in the first part, so "12345678" gives "1234-5678".
            ' Nothing or non-numeric input throws.
            ret = CType(value, Integer).ToString("000-0000")
        End If

        Return ret

    End Function

    Public Shared Function ToCircle(ByVal value As Boolean) As String

        Dim Ret As String = ""
        If value = True Then
            Ret = "○"
        End If
        Return Ret
    End Function

    Public Shared Function ToPresence(ByVal value As Boolean) As String

        Dim Ret As String = ""
        If value = True Then
            Ret = "有"
        End If
        Return Ret
    End Function

    Public Shared Function ToOldMeasure(ByVal value As Boolean) As String

        Dim Ret As String = ""
        If value = True Then
            Ret = "特例"
        End If
        Return Ret
    End Function

    Public Shared Function ToOldMeasureException(ByVal value As String) As String

        Dim Ret As String = ""
        ' Only "2" gives the label, and any other code gives "".
        If value.Equals("2") Then
            Ret = "旧措置入所者特例"
        End If
        Return Ret
    End Function

    Public Shared Function ToOldMeasure(ByVal value As String) As String

        ' Only "1" means 有. Every other code, including "", gives 無, and Nothing throws.
        If value.Equals("1") Then
            Return "有"
        Else
            Return "無"
        End If

    End Function

    ''' <summary>
    ''' YYYYMMでの文字列を「YYYY年 MM月分」形式の文字列にする。
    ''' </summary>
    ''' <param name="value">変換するYYYYMMでの文字列</param>
    ''' <returns>YYYY年 MM月分 形式の文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function ToServiceSubjectYears(ByVal value As String) As String

        ' The suffix is appended to whatever DateUtil.ToJapaneseMonth returns for this value.
        Return DateUtil.ToJapaneseMonth(value) & "分"

    End Function

    ''' <summary>
    ''' 対象年月を「YYYY年 MM月分」形式に変換する。
    ''' </summary>
    ''' <param name="value">変換元対象年月</param>
    ''' <returns>「YYYY年 MM月分」形式の文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function ToServiceSubjectYears(ByVal value As Date) As String

        Return DateUtil.ToJapaneseMonth(value) & "分"

    End Function

    ''' <summary>
    ''' YYYYMMでの文字列を「YYYY年 MM月審査分」形式の文字列にする。
    ''' </summary>
    ''' <param name="value">変換するYYYYMMでの文字列</param>
    ''' <returns>YYYY年 MM月審査分 形式の文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function ToExaminationYM(ByVal value As String) As String

        Return DateUtil.ToJapaneseMonth(value) & "審査分"

    End Function

    ''' <summary>
    ''' YYYYMMでの文字列を「YYYY年 MM月取扱分」形式の文字列にする。
    ''' </summary>
    ''' <param name="value">変換するYYYYMMでの文字列</param>
    ''' <returns>YYYY年 MM月取扱分 形式の文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function ToDealYM(ByVal value As String) As String

        Return DateUtil.ToJapaneseMonth(value) & "取扱分"

    End Function

    ''' <summary>
    ''' 文字列の左端から指定バイトを返す。
    ''' </summary>
    ''' <param name="target">対象の文字列</param>
    ''' <param name="byteSize">取得するバイト数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LeftB(ByVal target As String, ByVal byteSize As Integer) As String
        ' The byte count starts at the first byte, so the rules of MidB apply.
        Return MidB(target, 1, byteSize)
    End Function

    ''' <summary>
    ''' 文字列から指定バイト数を返す。
    ''' </summary>
    ''' <param name="target">対象の文字列</param>
    ''' <param name="start">取得を開始する位置</param>
    ''' <param name="byteSize">取得するバイト数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MidB(ByVal target As String, ByVal start As Integer, ByVal byteSize As Integer) As String
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim allBytes() As Byte = enc.GetBytes(target)
        ' The bytes left from start are compared with byteSize. When fewer remain, everything
        ' from start to the end comes back.
        If allBytes.Length - (start - 1) < byteSize Then
            If start <= 1 Then
                Return target
            End If
            Return enc.GetString(allBytes, Math.Min(start - 1, allBytes.Length), Math.Max(0, allBytes.Length - (start - 1)))
        Else
            ' start is 1-based. In Shift_JIS a full-width character takes two bytes and an
            ' ASCII character one, so "あいう" is 6 bytes. A cut at 4 bytes gives "あい". A cut at
            ' 3 bytes would leave half a character: the decoder, not flushed, keeps that byte
            ' back, so "あ" comes back.
            Dim chars(byteSize - 1) As Char
            Return New String(chars, 0, enc.GetDecoder().GetChars(allBytes, start - 1, byteSize, chars, 0, False))
        End If
    End Function

    ''' <summary>
    ''' 置き換えメソッド
    ''' </summary>
    ''' <param name="target">対象文字列</param>
    ''' <param name="oldChar">対象文字</param>
    ''' <param name="newChar">置き換え文字</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Replace(ByVal target As String, ByVal oldChar As String, ByVal newChar As String) As String
        ' In VB, Nothing = "" is True, so both Nothing and "" return Nothing, not an empty
        ' string.
        If target = "" Then
            Return Nothing
        End If
        ' An empty oldChar makes String.Replace throw.
        Return target.Replace(oldChar, newChar)
    End Function
End Class
