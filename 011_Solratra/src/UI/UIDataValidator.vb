' Static validation helpers for Windows Forms input controls. Nearly every check reads one control
' or a pair of date boxes. On failure it paints the offending part pink and throws
' InvalidDataException, carrying a message code and, in most cases, the control. On success it
' repaints the control white. Because each failing check throws, a chain of calls stops at the
' first failure, and only controls checked before that point have their colours refreshed. The two
' CheckUnicodeCharacterInclude functions work differently: they catch their own exceptions, show
' the message, move focus and return True when a problem was reported.
Imports Entity.CommonConst
Imports Util
Imports CustomControl
Imports Util.Logger
Imports Entity.ConstantModel
Imports Util.Info
Namespace UI
Public Class UIDataValidator

  ''' <summary>
  ''' Character codes used by CheckNumberSmallLetter: A and Z bound an inclusive range of uppercase
  ''' letters, and SPACE is matched on its own.
  ''' </summary>
  Private Shared A As Short = Asc("A"c)
        Private Shared Z As Short = Asc("Z"c)
        Private Shared SPACE As Short = Asc(" "c)

  '''================================================================================
  ''' <summary>コンボボックスが未選択であればエラーとする</summary>
  ''' <param name="comboBox">対象コンボボックス</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRequire(ByVal comboBox As CustomComboBox)
    ' A SelectedIndex of -1 means nothing is chosen, so index 0 counts as a valid choice here,
    ' unlike CheckFirstSpeceRequire.
    If comboBox.SelectedIndex < 0 Then
      comboBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN001", comboBox)
    End If
    comboBox.BackColor = Color.White
  End Sub

  '--以下オーバーロード---------------------------------------------------------------

  Public Shared Sub CheckRequire(ByVal comboBox As CustomComboBox, ByVal msgCode As String)
    If comboBox.SelectedIndex < 0 Then
      comboBox.BackColor = Color.Pink
      ' Same test as the one-argument overload; only the message code comes from the caller.
      Throw New InvalidDataException(msgCode, comboBox)
    End If
    comboBox.BackColor = Color.White
  End Sub

  '--以下オーバーロード---------------------------------------------------------------

  Public Shared Sub CheckRequire(ByVal value As String, ByVal comboBox As CustomComboBox)
    ' Checks a string the caller supplies but colours the combo box, so the value and the control
    ' may differ. Value must not be Nothing, because Trim is called on it; whitespace-only counts
    ' as empty.
    If String.IsNullOrEmpty(value.Trim) Then
      comboBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN001", comboBox)
    End If
    comboBox.BackColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>数値項目が未入力であればエラーとする</summary>
  ''' <param name="numberBox">対象数値項目</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRequire(ByVal numberBox As CustomNumber)
    ' IIf evaluates both branches, so Value is always read. Empty text becomes Nothing, and
    ' CInt(Nothing) is 0, so a blank box and a box holding 0 both fail, e.g. Text "" → 0 → error,
    ' Text "5" → 5 → pass.
    If CInt(IIf(numberBox.Text = "", Nothing, numberBox.Value)) = 0 Then
      numberBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN001", numberBox)
    End If
    numberBox.BackColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>テキストボックスが未入力であればエラーとする</summary>
  ''' <param name="editBox">対象テキストボックス</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRequire(ByVal editBox As CustomTextBox)
    ' Writes the trimmed text back into the box as a side effect, so later checks and saves see
    ' "abc" rather than " abc ".
    editBox.Text = editBox.Text.Trim
    If editBox.Text.Equals(String.Empty) Then
      editBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN001", editBox)
    End If
    editBox.BackColor = Color.White
  End Sub

  '--以下オーバーロード---------------------------------------------------------------

  Public Shared Sub CheckRequire(ByVal editBox As TextBox)
    ' Same trimming write-back and test as the CustomTextBox overload, for a plain TextBox.
    editBox.Text = editBox.Text.Trim
    If editBox.Text.Equals(String.Empty) Then
      editBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN001", editBox)
    End If
    editBox.BackColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>日付ボックスが全て未入力であればエラーとする</summary>
  ''' <param name="dateBox">対象日付ボックス</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRequire(ByVal dateBox As CustomDateTime)
    ' Collects failures instead of throwing at the first one, so every empty part (era, year,
    ' month, day) is painted pink before the single exception is raised.
    Dim errorFlag As Boolean = False

    ' The format decides which parts are required: YMD needs all four, YM drops the day, Y needs
    ' only era and year. Any other format checks nothing and passes.
    If CustomDateTime.FormatType.YMD = dateBox.Format Then

      ' 日付ボックスの年月日のうち、1つでも未入力である場合、該当項目を赤でハイライトしエラーをスローする。
      If dateBox.Gengou.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Gengou.Text) Then
        dateBox.Gengou.BackColor = Color.Pink
        errorFlag = True
      End If
      If dateBox.Year.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Year.Text) Then
        dateBox.Year.BackColor = Color.Pink
        errorFlag = True
      End If
      If dateBox.Month.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Month.Text) Then
        dateBox.Month.BackColor = Color.Pink
        errorFlag = True
      End If
      If dateBox.Day.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Day.Text) Then
        dateBox.Day.BackColor = Color.Pink
        errorFlag = True
      End If

    ElseIf CustomDateTime.FormatType.YM = dateBox.Format Then

      ' 日付ボックスの年月のうち、1つでも未入力である場合、該当項目を赤でハイライトしエラーをスローする。
      If dateBox.Gengou.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Gengou.Text) Then
        dateBox.Gengou.BackColor = Color.Pink
        errorFlag = True
      End If
      If dateBox.Year.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Year.Text) Then
        dateBox.Year.BackColor = Color.Pink
        errorFlag = True
      End If
      If dateBox.Month.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Month.Text) Then
        dateBox.Month.BackColor = Color.Pink
        errorFlag = True
      End If

    ElseIf CustomDateTime.FormatType.Y = dateBox.Format Then

      ' 日付ボックスの年のうち、1つでも未入力である場合、該当項目を赤でハイライトしエラーをスローする。
      If dateBox.Gengou.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Gengou.Text) Then
        dateBox.Gengou.BackColor = Color.Pink
        errorFlag = True
      End If
      If dateBox.Year.Text.Equals(Nothing) OrElse String.Empty.Equals(dateBox.Year.Text) Then
        dateBox.Year.BackColor = Color.Pink
        errorFlag = True
      End If
    End If

    If errorFlag Then
      ' The exception carries the whole date box, although only the empty parts were highlighted
      ' above.
      Throw New InvalidDataException("WKN001", dateBox)
    Else
      ' ComboColor resets the date box's colour only when every required part is filled.
      dateBox.ComboColor = Color.White
    End If
  End Sub

  '''================================================================================
  ''' <summary>未入力チェック</summary>
  ''' <param name="maskBox"></param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRequire(ByVal maskBox As MaskedTextBox)
    ' The text is compared without trimming, so a mask that yields spaces or literal characters is
    ' not empty by this test.
    If maskBox.Text = String.Empty Then
      maskBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN001", maskBox)
    End If
    maskBox.BackColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>桁数チェック</summary>
  ''' <param name="editBox">対象テキストボックス</param>
  ''' <param name="requiredLength">必要桁数</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckDigitNumber(ByVal editBox As MaskedTextBox, ByVal requiredLength As Integer)
    ' 必要長さと入力されている長さが異なればエラー
    If editBox.Text.Trim.Length <> requiredLength Then
      ' Only the length of the trimmed text is compared; unlike the CustomTextBox overload, the
      ' box's text is not rewritten. For example, requiredLength 4 with text "123 " trims to 3
      ' characters and fails.
      editBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN003", editBox)
    End If
    editBox.BackColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>範囲チェック</summary>
  ''' <param name="target">対象数値ボックス</param>
  ''' <param name="min">最小値</param>
  ''' <param name="max">最大値</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRange(ByVal target As CustomNumber, ByVal min As Integer, ByVal max As Integer, ByVal msgCode As String)
    ' Blank text is read as 0 (see CheckRequire for CustomNumber), so an empty box passes only
    ' when min ≤ 0 ≤ max. Both bounds are inclusive.
    If CInt(IIf(target.Text = "", Nothing, target.Value)) < min OrElse CInt(IIf(target.Text = "", Nothing, target.Value)) > max Then
      target.BackColor = Color.Pink
      Throw New InvalidDataException(msgCode, target)
    End If
    target.BackColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>範囲チェック(from、to)</summary>
  ''' <param name="fromDateBox">対象日付ボックス（From）</param>
  ''' <param name="toDateBox">対象日付ボックス（To）</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckRange(ByVal fromDateBox As CustomDateTime, ByVal toDateBox As CustomDateTime, ByVal params As String())
    ' Both boxes must be complete before their DominicalDate strings are compared, so a blank part
    ' raises the required-input error first.
    CheckRequire(fromDateBox)
    CheckRequire(toDateBox)
    ' The comparison is on strings, so it follows date order only while both strings share the
    ' same fixed-width digit layout. Equal dates pass; only the To box is painted on failure.
    If fromDateBox.DominicalDate.CompareTo(toDateBox.DominicalDate) > 0 Then
      toDateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0018", params, toDateBox)
    End If
    fromDateBox.ComboColor = Color.White
    toDateBox.ComboColor = Color.White
  End Sub

  ''' <summary>
  ''' 範囲チェック
  ''' </summary>
  ''' <param name="target">対象コンボボックス</param>
  ''' <param name="min">最小値</param>
  ''' <param name="max">最大値</param>
  ''' <param name="msgCode">エラーメッセージコード</param>
  ''' <remarks></remarks>
  Public Shared Sub CheckRange(ByVal target As CustomComboBox, ByVal min As Integer, ByVal max As Integer, ByVal msgCode As String)
    ' Uses the combo's Text, not its selection, converted with CInt. Blank text is 0; non-numeric
    ' text makes CInt throw a conversion exception instead of InvalidDataException.
    If CInt(IIf(target.Text = "", Nothing, target.Text)) < min OrElse CInt(IIf(target.Text = "", Nothing, target.Text)) > max Then
      target.BackColor = Color.Pink
      Throw New InvalidDataException(msgCode, target)
    End If
    target.BackColor = Color.White
  End Sub

  Public Shared Sub CheckStartRange(ByVal dateBox As CustomDateTime, ByVal startDate As String)
    ' Both sides go through DateUtil.ToNumberDate before comparing, so the box's date must not be
    ' earlier than startDate; equality passes.
    If DateUtil.ToNumberDate(dateBox.DominicalDate).CompareTo(DateUtil.ToNumberDate(startDate)) < 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0020", dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  Public Shared Sub CheckStartRange20160401(ByVal dateBox As CustomDateTime)
    ' Fixed lower bound on DateValue: any date before the literal's day fails, and that day itself
    ' passes.
    If dateBox.DateValue.CompareTo(DateUtil.ToDate("20160401")) < 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WKW084", dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>範囲開始チェック</summary>
  ''' <param name="dateBox">対象日付ボックス</param>
  ''' <param name="startDate">開始日</param>
  ''' <param name="msgCode">メッセージコード</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckStartRange(ByVal dateBox As CustomDateTime, ByVal startDate As String, ByVal msgCode As String)
    ' Same test as the two-argument CheckStartRange, with the message code chosen by the caller.
    If DateUtil.ToNumberDate(dateBox.DominicalDate).CompareTo(DateUtil.ToNumberDate(startDate)) < 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException(msgCode, dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>範囲終了チェック</summary>
  ''' <param name="dateBox">対象日付ボックス</param>
  ''' <param name="endDate">終了日</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckEndRange(ByVal dateBox As CustomDateTime, ByVal endDate As String)
    ' The box's date is converted with the second argument False, and a value later than endDate
    ' fails. The message parameter is endDate formatted by DateUtil.ToJapaneseMonth.
    If DateUtil.ToNumberDate(dateBox.DominicalDate, False).CompareTo(DateUtil.ToNumberDate(endDate)) > 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0021", New String() {DateUtil.ToJapaneseMonth(endDate)}, dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>範囲終了チェック</summary>
  ''' <param name="dateBox">対象日付ボックス</param>
  ''' <param name="endDate">終了日</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckEndRange2(ByVal dateBox As CustomDateTime, ByVal endDate As String)
    ' Unlike CheckEndRange, equality also fails: the date must be strictly earlier than endDate.
    If dateBox.DateValue.CompareTo(DateUtil.ToDate(endDate)) >= 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0005", dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  Public Shared Sub CheckEndRange201504(ByVal dateBox As CustomDateTime, ByVal endDate As String)
    ' "01" is appended, so endDate is expected as a year-month string and turned into the first
    ' day of that month. Despite the name, this is a lower bound: dates before that day fail.
    If dateBox.DateValue.CompareTo(DateUtil.ToDate(endDate & "01")) < 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0026", dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  Public Shared Sub CheckEndRange20150401(ByVal dateBox As CustomDateTime, ByVal endDate As String)
    ' Lower bound with a full date string: DateValue earlier than endDate fails, and the same day
    ' passes.
    If dateBox.DateValue.CompareTo(DateUtil.ToDate(endDate)) < 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0024", dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  Public Shared Sub CheckEndRange3(ByVal dateBox As CustomDateTime, ByVal endDate As String)
    ' Strict upper bound on the converted numbers: a value equal to or later than endDate fails,
    ' unlike CheckEndRange, which allows equality.
    If DateUtil.ToNumberDate(dateBox.DominicalDate, False).CompareTo(DateUtil.ToNumberDate(endDate)) >= 0 Then
      dateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WKN148", dateBox)
    End If
    dateBox.ComboColor = Color.White
  End Sub

  '''=========================================================================
  ''' <summary>１つでもチェックされているか（要面談者、アセスメント）</summary>
  ''' <param name="checkBoxes"></param>
  '''=========================================================================
  Public Shared Function isChecked(ByVal checkBoxes As CheckBox()) As Boolean
    ' Returns at the first checked box; an empty array returns False.
    For i As Integer = 0 To checkBoxes.Length - 1
      If checkBoxes(i).Checked Then
        Return True
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' 入力チェック　重複有り検知
  ''' </summary>
  ''' <param name="startDateBox">開始日</param>
  ''' <param name="endDateBox">終了日</param>
  ''' <param name="startDate2">開始日可変値</param>
  ''' <param name="endDate2">終了日可変値</param>
  Public Shared Sub CheckOverlapping(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime _
                                     , ByVal startDate2 As String, ByVal endDate2 As String)

    ' The two boxes are converted with flags True and False respectively. The results are compared
    ' as strings against startDate2/endDate2, which must be in the same fixed-width format for the
    ' order to hold.
    Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
    Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)
    ' Overlap is detected when the existing end falls in (new start, new end], or the new end
    ' falls in (existing start, existing end]. Example: new 202104–202106 against existing
    ' 202105–202108 matches the second clause. Ranges that only touch, where the existing end
    ' equals the new start, pass.
    If (endDate2.CompareTo(startDate) > 0 And endDate2.CompareTo(endDate) <= 0) OrElse
      (endDate.CompareTo(startDate2) > 0 And endDate.CompareTo(endDate2) <= 0) Then
      startDateBox.ComboColor = Color.Pink
      endDateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WKN004", startDateBox)
    End If
    startDateBox.ComboColor = Color.White
    endDateBox.ComboColor = Color.White
  End Sub

  ''' <summary>
  ''' Uses the same overlap test as CheckOverlapping but only rejects the overlap when the existing
  ''' range starts on or after the new start. An existing range that began earlier is accepted;
  ''' CheckServiceDateToMsg returns True for exactly that case.
  ''' </summary>
  Public Shared Sub CheckCopyServiceDate(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime _
                                     , ByVal existingStartDate As String, ByVal existingEndDate As String)

    Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
    Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)
    If (existingEndDate.CompareTo(startDate) > 0 And existingEndDate.CompareTo(endDate) <= 0) OrElse
      (endDate.CompareTo(existingStartDate) > 0 And endDate.CompareTo(existingEndDate) <= 0) Then

      ' Example: existing start 202105 ≥ new start 202104 → error. Existing start 202103 < new
      ' start 202104 → both boxes are reset to white and the method returns normally.
      If (existingStartDate.CompareTo(startDate) >= 0) Then
        startDateBox.ComboColor = Color.Pink
        endDateBox.ComboColor = Color.Pink
        Throw New InvalidDataException("WKN004", startDateBox)
      Else
        startDateBox.ComboColor = Color.White
        endDateBox.ComboColor = Color.White
      End If
    Else
      startDateBox.ComboColor = Color.White
      endDateBox.ComboColor = Color.White
    End If
  End Sub
  ''' <summary>
  ''' 入力チェック 重複有り検知（任意エラー表示）
  ''' </summary>
  ''' <param name="startDateBox">開始日</param>
  ''' <param name="endDateBox">終了日</param>
  ''' <param name="startDate2">開始日可変値</param>
  ''' <param name="endDate2">終了日可変値</param>
  ''' <param name="msgCode">エラーメッセージコード</param>
  Public Shared Sub CheckOverlapping(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime _
                         , ByVal startDate2 As String, ByVal endDate2 As String, ByVal msgCode As String)

    ' Identical logic to the four-argument CheckOverlapping; only the message code differs.
    Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
    Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)
    If (endDate2.CompareTo(startDate) > 0 And endDate2.CompareTo(endDate) <= 0) OrElse
      (endDate.CompareTo(startDate2) > 0 And endDate.CompareTo(endDate2) <= 0) Then
      startDateBox.ComboColor = Color.Pink
      endDateBox.ComboColor = Color.Pink
      Throw New InvalidDataException(msgCode, startDateBox)
    End If
    startDateBox.ComboColor = Color.White
    endDateBox.ComboColor = Color.White
  End Sub
  ''' <summary>
  ''' Inclusive overlap test covering three cases: new start inside the existing range, new end
  ''' inside it, or the new range enclosing it. Shared boundaries count as overlap here, unlike
  ''' CheckOverlapping.
  ''' </summary>
  Public Shared Sub CheckOverlappingHokenNo(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime _
                     , ByVal startDate2 As String, ByVal endDate2 As String, ByVal msgCode As String)

    Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
    Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)
    If (startDate.CompareTo(startDate2) >= 0 And startDate.CompareTo(endDate2) <= 0) OrElse
      (endDate.CompareTo(startDate2) >= 0 And endDate.CompareTo(endDate2) <= 0) OrElse
      (startDate.CompareTo(startDate2) <= 0 And endDate.CompareTo(endDate2) >= 0) Then
      startDateBox.ComboColor = Color.Pink
      endDateBox.ComboColor = Color.Pink
      ' No control is attached to this exception, although both boxes are painted pink.
      Throw New InvalidDataException(msgCode)
    End If
    startDateBox.ComboColor = Color.White
    endDateBox.ComboColor = Color.White
  End Sub

  ''' <summary>
  ''' Same overlap test as CheckCopyServiceDate. Returns True only when the ranges overlap and the
  ''' existing start is earlier than the new start, which is the case CheckCopyServiceDate lets
  ''' through. Any other outcome returns False, and no colours change.
  ''' </summary>
  Public Shared Function CheckServiceDateToMsg(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime _
                                     , ByVal oldStartDate As String, ByVal oldEndDate As String) As Boolean

    Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
    Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)

    If (oldEndDate.CompareTo(startDate) > 0 AndAlso oldEndDate.CompareTo(endDate) <= 0) OrElse
      (endDate.CompareTo(oldStartDate) > 0 And endDate.CompareTo(oldEndDate) <= 0) Then

      If (oldStartDate.CompareTo(startDate) < 0) Then
        Return True
      Else
        Return False
      End If
    Else
      Return False
    End If
  End Function

  '''================================================================================
  ''' <summary>入力チェック　範囲指定エラー</summary>
  ''' <param name="startDateBox"></param>
  ''' <param name="endDateBox"></param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckStartAndEndRange(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime)
    ' String comparison against two literals: the check fails when the start is on or before the
    ' first literal and the end is on or after the second, i.e. the range spans that boundary. A
    ' range wholly on one side passes.
    If startDateBox.DominicalDate.CompareTo("202107") <= 0 AndAlso
       endDateBox.DominicalDate.CompareTo("202108") >= 0 Then
      startDateBox.ComboColor = Color.Pink
      endDateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0082", startDateBox)
    End If
    startDateBox.ComboColor = Color.White
    endDateBox.ComboColor = Color.White
  End Sub

  ''' <summary>
  ''' [WK0109_同月内の変更チェック]有り検知
  ''' </summary>
  ''' <param name="startDateBox">開始日</param>
  ''' <param name="endDateBox">終了日</param>
  Public Shared Sub CheckStartAndEndRange2(ByVal startDateBox As CustomDateTime, ByVal endDateBox As CustomDateTime)
    ' Same spanning test as CheckStartAndEndRange, against a different pair of literals and with
    ' its own message code.
    If startDateBox.DominicalDate.CompareTo("202607") <= 0 AndAlso
       endDateBox.DominicalDate.CompareTo("202608") >= 0 Then
      startDateBox.ComboColor = Color.Pink
      endDateBox.ComboColor = Color.Pink
      Throw New InvalidDataException("WK0109", startDateBox)
    End If
    startDateBox.ComboColor = Color.White
    endDateBox.ComboColor = Color.White
  End Sub

  '''================================================================================
  ''' <summary>桁数チェック</summary>
  ''' <param name="editBox">対象テキストボックス</param>
  ''' <param name="requiredLength">必要桁数</param>
  ''' <remarks></remarks>
  '''================================================================================
  Public Shared Sub CheckDigitNumber(ByVal editBox As CustomTextBox, ByVal requiredLength As Integer)
    ' Trims and writes back the text before measuring, as CheckRequire does for this control type.
    editBox.Text = editBox.Text.Trim
    ' 必要長さと入力されている長さが異なればエラー
    If editBox.Text.Length <> requiredLength Then
      editBox.BackColor = Color.Pink
      Throw New InvalidDataException("WKN003", editBox)
    End If
    editBox.BackColor = Color.White
  End Sub

  '''=========================================================================
  ''' <summary>事業所番号の先頭10桁のうち3桁目以外が数字でないならエラーとする</summary>
  ''' <param name="editBox">対象事業所番号</param>
  ''' <remarks>
  ''' </remarks>
  '''=========================================================================
  Public Shared Sub CheckJigyosyoNoAlphanumeric(ByVal editBox As CustomTextBox)

    ' Reads indexes 0 to 9 directly, so the text must hold at least ten characters; shorter text
    ' throws an index exception rather than InvalidDataException. Index 2 is skipped, so any
    ' character is allowed there. Nothing is reset to white on success.
    For i As Integer = 0 To 9
      Dim code As Char = editBox.Text(i)
      If i <> 2 Then
        If Char.IsDigit(code) = False Then
          editBox.BackColor = Color.Pink
          Throw New InvalidDataException("WKN159", editBox)
        End If
      End If
    Next
  End Sub

  '''=========================================================================
  ''' <summary>より小さいこと(target < source)</summary>
  ''' <param name="target">比較対象数値ボックス</param>
  ''' <param name="source">基準となる数値ボックス</param>
  ''' <param name="msgCode">メッセージコード</param>
  ''' <remarks></remarks>
  '''=========================================================================
  Public Shared Sub CheckLowerThan(ByVal target As CustomNumber, ByVal source As CustomNumber, ByVal msgCode As String)
    ' Commas are stripped from Text before CInt, so "1,200" compares as 1200; blank text is 0.
    ' Equal values pass, so the check enforces target ≤ source.
    If CInt(IIf(target.Text = "", Nothing, target.Text.Replace(",", ""))) > CInt(IIf(source.Text = "", Nothing, source.Text.Replace(",", ""))) Then
      target.BackColor = Color.Pink
      Throw New InvalidDataException(msgCode, target)
    End If
    target.BackColor = Color.White
  End Sub

  '''=========================================================================
  ''' <summary>より小さいこと(target < source)</summary>
  ''' <param name="target">比較対象数値ボックス</param>
  ''' <param name="source">基準となる数値</param>
  ''' <param name="msgCode">メッセージコード</param>
  ''' <remarks></remarks>
  '''=========================================================================
  Public Shared Sub CheckLowerThan(ByVal target As CustomNumber, ByVal source As Integer, ByVal msgCode As String)
    ' Text is converted without removing commas, unlike the two-box overload. Equality passes.
    If CInt(IIf(target.Text = "", Nothing, target.Text)) > source Then
      target.BackColor = Color.Pink
      Throw New InvalidDataException(msgCode, target)
    End If
    target.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Pure value check with no control, so nothing is coloured and the exception carries only the
  ''' code.
  ''' </summary>
  Public Shared Sub CheckLowerThan(ByVal target As Integer, ByVal source As Integer, ByVal msgCode As String)
    If target > source Then
      Throw New InvalidDataException(msgCode)
    End If
  End Sub

  '''=========================================================================
  ''' <summary>より大きいこと(target > source)</summary>
  ''' <param name="target">比較対象数値ボックス</param>
  ''' <param name="source">基準となる数値ボックス</param>
  ''' <param name="msgCode">メッセージコード</param>
  ''' <remarks></remarks>
  '''=========================================================================
  Public Shared Sub CheckGreaterThan(ByVal target As CustomNumber, ByVal source As CustomNumber, ByVal msgCode As String)
    ' Compares Value rather than Text; blank boxes count as 0. Equality passes, so the check
    ' enforces target ≥ source.
    If CInt(IIf(target.Text = "", Nothing, target.Value)) < CInt(IIf(source.Text = "", Nothing, source.Value)) Then
      target.BackColor = Color.Pink
      Throw New InvalidDataException(msgCode, target)
    End If
    target.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' 英大文字または半角スペースを含むならエラー
  ''' </summary>
  ''' <param name="editBox">対象テキストボックス</param>
  ''' <remarks></remarks>
  Public Shared Sub CheckNumberSmallLetter(ByVal editBox As TextBox)
    ' 保険者番号に英字（大文字）が含まれていないことを確認
    Dim strs As Char() = editBox.Text.ToCharArray()
        ' Scans left to right and throws at the first match, so the first offending character
        ' decides the code. For "a B", the space at index 1 comes before "B" and yields the space
        ' error.
        For i As Integer = 0 To editBox.Text.Length - 1
            Dim data As Integer = Asc(strs(i))
            '65-90A～Z ※大文字英字
            If data >= A AndAlso data <= Z Then
                editBox.BackColor = Color.Pink
                Throw New InvalidDataException("WKW017", editBox)
            End If
            '32 半角スペース
            If data = SPACE Then
                editBox.BackColor = Color.Pink
                Throw New InvalidDataException("WKW018", editBox)
            End If
        Next

        editBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Spaces are removed before CInt, so the date must reduce to a plain integer in the same
    ''' layout as the current-month value built below.
    ''' </summary>
    Public Shared Sub ChackDayOfFuture(ByVal dateBox As CustomDateTime)
        Dim GetdayOfFuture As Integer = CInt(dateBox.DominicalDate.Replace(" ", String.Empty))
        Dim NowSysDate As Date = System.DateTime.Now
        Dim NowDayOfFuture As Integer = CInt(Util.DateUtil.ToDominicalMonth(NowSysDate))
        ' During the first ten days of a month, the latest allowed value moves back to the
        ' previous month. On day 10 last month is the limit; on day 11 the current month is.
        If NowSysDate.Day <= 10 Then
            NowDayOfFuture = CInt(NowSysDate.AddMonths(-1).ToString("yyyyMM"))
        End If

        ' Only values later than the limit fail, and a passing value leaves ComboColor unchanged.
        If NowDayOfFuture < GetdayOfFuture Then
            dateBox.ComboColor = Color.Pink
            Throw New InvalidDataException("WKN026", dateBox)
        End If
    End Sub

    Public Shared Sub ChackDayOfMinYearsFormer(ByVal dateBox As CustomDateTime)
        ' Integer comparison against a literal after removing spaces. DominicalDate must parse as
        ' a whole number in the same digit layout, and values equal to the literal pass.
        If CInt(dateBox.DominicalDate.Replace(" ", String.Empty)) < 201504 Then
            dateBox.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0001", dateBox)
        End If
    End Sub

    Public Shared Sub ChackDayOfMinYearsFormer24(ByVal dateBox As CustomDateTime)
        ' Same kind of lower bound with a different literal and message code; spaces are not
        ' removed first, unlike ChackDayOfMinYearsFormer.
        If CInt(dateBox.DominicalDate) < 201204 Then
            dateBox.ComboColor = Color.Pink
            Throw New InvalidDataException("WKW066", dateBox)
        End If
    End Sub

    ''' <summary>
    ''' 利用者負担割合1の開始日がH30年4月以降であること
    ''' </summary>
    ''' <param name="dateBox">対象日付ボックス</param>
    ''' <remarks></remarks>
    Public Shared Sub ChackDayOfMinYearsFormer3004(ByVal dateBox As CustomDateTime)
        ' Same pattern again: DominicalDate converted with CInt, rejected only when below the
        ' literal.
        If CInt(dateBox.DominicalDate) < 201804 Then
            dateBox.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0042", dateBox)
        End If
    End Sub

    Public Shared Function ChackDayOfNextMonth(ByVal dateBox As CustomComboBox) As Boolean
        ' Reads the sub-item matching the current selection, so something must be selected; an
        ' index of -1 cannot be used here.
        Dim targetDate As Integer = CInt(Util.DateUtil.ToDominicalMonth(CStr(dateBox.SubItems(dateBox.SelectedIndex))))

        Dim NowSysDate As Date = System.DateTime.Now
        Dim NowDayOfFuture As Integer = CInt(Util.DateUtil.ToDominicalMonth(NowSysDate.AddMonths(-1)))
        Dim NowDayReverse As Integer = CInt(Util.DateUtil.ToDominicalMonth(NowSysDate.AddMonths(1)))

        ' The allowed window is after last month and up to next month, i.e. the current or next
        ' month. Or evaluates both sides, which is harmless here.
        If NowDayReverse < targetDate Or NowDayOfFuture >= targetDate Then
            dateBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN056", dateBox)
        Else
            ' Returns False when next month is chosen and True when the current month is chosen;
            ' failures throw instead of returning.
            If NowDayReverse = targetDate Then
                Return False
            Else
                Return True
            End If

        End If
    End Function

    Public Shared Sub CheckContainHalfSpace(ByVal editBox As CustomTextBox)
        ' 入力値が半角スペースを含んだかチェックする
        If editBox.Text.Length <> editBox.Text.Replace(" ", String.Empty).Length Then
            editBox.BackColor = Color.Pink
            Throw New InvalidDataException("WK0008", editBox)
        End If
        editBox.BackColor = Color.White
    End Sub
    Public Shared Sub ChackSODayOfMinYearsFormer(ByVal dateBox As CustomDateTime)
        ' Same literal lower bound and message code as ChackDayOfMinYearsFormer, but without
        ' removing spaces first.
        If CInt(dateBox.DominicalDate) < 201504 Then
            dateBox.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0001", dateBox)
        End If
    End Sub

    Public Shared Sub CheckUnicodeCharacterInclude2(ByVal checkObject As Object)
        Try
            ' Dispatch is by exact runtime type name, so subclasses of these controls and other
            ' control types are silently skipped.
            If checkObject.GetType().FullName = "CustomControl.CustomTextBox" Then
                Dim stv_cbBizCstmrCd As CustomTextBox = DirectCast(checkObject, CustomTextBox)
                ' Empty text skips the character check and just resets the colour. The Boolean
                ' result of the inner check is discarded here.
                If (stv_cbBizCstmrCd.Text <> "") Then
                    CheckUnicodeCharacterInclude(stv_cbBizCstmrCd)
                Else
                    stv_cbBizCstmrCd.BackColor = Color.White
                End If
            ElseIf checkObject.GetType().FullName = "CustomControl.CustomComboBox" Then
                Dim stv_cbBizCstmrCd As CustomComboBox = DirectCast(checkObject, CustomComboBox)
                If (stv_cbBizCstmrCd.Text <> "") Then
                    CheckUnicodeCharacterInclude(stv_cbBizCstmrCd)
                Else
                    stv_cbBizCstmrCd.BackColor = Color.White
                End If
            End If
        Catch ex As Exception
            ' Only exceptions escaping the inner checks reach this handler, since those catch
            ' their own.
            Logger.LogUtil.WriteLog(ex, checkObject.GetType().FullName)
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Public Shared Function CheckUnicodeCharacterInclude(ByVal checkObject As CustomTextBox) As Boolean
        ' A fresh checker object is created per call. The out parameters receive an error flag,
        ' the positions and the offending characters, plus a name used only when logging failures.
        Dim qca01 As Qsec.QCA01 = New Qsec.QCA01()
        Dim outError As Integer
        Dim outCodeNo() As Integer = Nothing
        Dim outCharacter() As String = Nothing
        Dim parmName As String = Nothing
        Dim _params(1) As String
        Try
            ' When the shared check status is off, nothing is inspected and the function falls
            ' through to return False.
            If (Info.CheckInfo.GetInstance().GetcheckStatus) Then
                ' Any return value other than 0 is turned into a plain Exception, so it is logged
                ' and shown as an error dialog.
                If (qca01.GetCharacterCode02(checkObject.Text, outError, outCodeNo, outCharacter, parmName) = 0) Then
                    If (outError = 1) Then
                        checkObject.BackColor = Color.Pink
                        ' Builds two comma-separated lists, one of positions and one of
                        ' characters, with no trailing separator. Example: positions {3, 7} and
                        ' characters {x, y} give "3文字目, 7文字目" and "x, y". The initial Nothing
                        ' elements concatenate as empty strings.
                        For i As Integer = 0 To outCodeNo.Length - 1

                            If i < outCodeNo.Length - 1 Then
                                _params(0) = _params(0) & outCodeNo.GetValue(i).ToString & "文字目, "
                                _params(1) = _params(1) & outCharacter.GetValue(i).ToString & ", "
                            Else
                                _params(0) = _params(0) & outCodeNo.GetValue(i).ToString & "文字目"
                                _params(1) = _params(1) & outCharacter.GetValue(i).ToString
                            End If
                        Next
                        ' Thrown only to be caught a few lines below. The dialog shows the code
                        ' with both lists, then focus moves to the box and the function returns
                        ' True.
                        Throw New InvalidDataException("WKN134", _params, checkObject)
                    Else
                        checkObject.BackColor = Color.White
                        Return False
                    End If
                Else
                    Throw New Exception
                End If
            End If
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
            ' True means a problem was reported to the user; False means the text passed or
            ' checking was switched off.
            Return True
        Catch ex As Exception
            Logger.LogUtil.WriteLog(ex, parmName)
            MessageBoxViewer.ShowErrorDialog(ex)
            Return True
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Same flow as the CustomTextBox overload, applied to the combo box's Text.
    ''' </summary>
    Public Shared Function CheckUnicodeCharacterInclude(ByVal checkObject As CustomComboBox) As Boolean
        Dim qca01 As Qsec.QCA01 = New Qsec.QCA01()
        Dim outError As Integer = Nothing
        Dim outCodeNo() As Integer = Nothing
        Dim outCharacter() As String = Nothing
        Dim parmName As String = Nothing
        Dim _params(1) As String
        Try
            ' Skipped entirely, and False returned, when the shared check status is off.
            If (Info.CheckInfo.GetInstance().GetcheckStatus) Then
                If (qca01.GetCharacterCode02(checkObject.Text, outError, outCodeNo, outCharacter, parmName) = 0) Then
                    If (outError = 1) Then
                        checkObject.BackColor = Color.Pink
                        ' Joins positions and characters into two lists exactly as the text-box
                        ' version does.
                        For i As Integer = 0 To outCodeNo.Length - 1

                            If i < outCodeNo.Length - 1 Then
                                _params(0) = _params(0) & outCodeNo.GetValue(i).ToString & "文字目, "
                                _params(1) = _params(1) & outCharacter.GetValue(i).ToString & ", "
                            Else
                                _params(0) = _params(0) & outCodeNo.GetValue(i).ToString & "文字目"
                                _params(1) = _params(1) & outCharacter.GetValue(i).ToString
                            End If
                        Next
                        Throw New InvalidDataException("WKN134", _params, checkObject)
                    Else
                        checkObject.BackColor = Color.White
                        Return False
                    End If
                Else
                    Throw New Exception
                End If
            End If
        Catch ex As InvalidDataException
            ' The message is shown here instead of being propagated, so callers learn of the
            ' failure only through the True return.
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
            Return True
        Catch ex As Exception
            Logger.LogUtil.WriteLog(ex, parmName)
            MessageBoxViewer.ShowErrorDialog(ex)
            Return True
        End Try
        Return False
    End Function

    '''================================================================================
    ''' <summary>コンボボックスが未選択（先頭の空白項目を含む）であればエラーとする</summary>
    ''' <param name="comboBox">対象コンボボックス</param>
    ''' <remarks></remarks>
    '''================================================================================
    Public Shared Sub CheckFirstSpeceRequire(ByVal comboBox As CustomComboBox)
        ' Index 0 counts as unselected along with -1, so a leading blank item cannot satisfy the
        ' check; CheckRequire accepts index 0.
        If comboBox.SelectedIndex < 1 Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN001", comboBox)
        End If
        comboBox.BackColor = Color.White
    End Sub
End Class
End Namespace
