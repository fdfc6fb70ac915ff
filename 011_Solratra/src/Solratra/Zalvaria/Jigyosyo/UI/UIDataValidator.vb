' Validates values held in GrapeCity editor controls and WinForms check boxes on entry screens.
' Most checks read one control and, on failure, paint its background pink and throw
' InvalidDataException carrying a message code and usually the control; on a pass, most repaint it
' white. The only state is three shared character-code fields, which no method assigns, and the
' singleton CheckInfo switch read by the character checks, so calls can come in any order. A
' caller chaining checks stops at the first throw, leaving only that control pink. Date checks
' rely on DateUtil to turn text or constants into comparable dates or month numbers, while the
' character checks pass text to Qsec.QCA01 and catch their own exceptions to show the dialog
' themselves.
Imports System.Windows.Forms
Imports GrapeCity.Win.Editors
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.Drawing
Imports Qsec

Namespace Solratra.Zalvaria.Jigyosyo.UI

	''' <summary>
	''' 値入力形式のチェックを行い、エラー時にはエラーメッセージを生成するクラスです。
	''' </summary>
	Public Class UIDataValidator

		''' <summary>
		''' 半角英数字（大文字）
		''' </summary>
		Private Shared A As Short = 65
		''' <summary>
		''' A and Z bound the ASCII upper-case letters (65 to 90) and SPACE is the ASCII space (32);
		''' CheckNumberSmallLetter compares Asc results against them.
		''' </summary>
		Private Shared Z As Short = 90

		''' <summary>
		''' 半角スペース
		''' </summary>
		Private Shared SPACE As Short = 32

		'*******************************************************************************************************
		'	必須入力チェック
		'*******************************************************************************************************
		''' <summary>
		''' コンボボックスの必須チェックを行う
		''' </summary>
		''' <param name="comboBox">チェック対象のコンボボックス</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(N001) を設定</exception>
		Public Shared Sub CheckRequire(ByVal comboBox As GcComboBox)
			'未選択
			If comboBox.SelectedIndex < 0 Then
				' The pink background marks the offending control; it stays pink until a later
				' check on the same control passes and repaints it white.
				comboBox.BackColor = Color.Pink
				' Only SelectedIndex is tested, so the Text of the box plays no part here; index 0
				' counts as a valid selection.
				Throw New InvalidDataException("N001", comboBox)
			End If

			' Reached only when an item is selected, which clears any pink left by an earlier
			' failed check.
			comboBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' コンボボックスの必須チェックを行う
		''' </summary>
		''' <param name="comboBox">チェック対象のコンボボックス</param>
		''' <param name="msgCode">エラー時のメッセージコード</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckRequire(ByVal comboBox As GcComboBox, ByVal msgCode As String)
			'未選択
			If comboBox.SelectedIndex < 0 Then
				comboBox.BackColor = Color.Pink
				' Same test as the one-argument overload; only the message code carried by the
				' exception differs.
				Throw New InvalidDataException(msgCode, comboBox)
			End If
			comboBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 必須入力チェックを行う
		''' </summary>
		''' <param name="value">入力値</param>
		''' <param name="comboBox">チェック対象のコンボボックス</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(N001) を設定</exception>
		Public Shared Sub CheckRequire(ByVal value As String, ByVal comboBox As GcComboBox)
			' The passed value is tested rather than the box's own selection, and only the box's
			' colour changes; a value of spaces counts as empty, and a Nothing value makes Trim
			' raise NullReferenceException before any colour change.
			If String.IsNullOrEmpty(value.Trim()) Then
				comboBox.BackColor = Color.Pink
				Throw New InvalidDataException("N001", comboBox)
			End If
			comboBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 必須チェックを行う
		''' </summary>
		''' <param name="numberBox">チェック対象のnumberBox</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(N001) を設定</exception>
		Public Shared Sub CheckRequire(ByVal numberBox As GcNumber)
			' CInt(Nothing) is 0, so an empty box and a box holding 0 both fail: Text "" gives 0,
			' Value 0 gives 0, Value 5 passes. CInt also rounds a fractional value, so 0.4 becomes
			' 0 and fails.
			If CInt(IIf(numberBox.Text = "", Nothing, numberBox.Value)) = 0 Then
				numberBox.BackColor = Color.Pink
				Throw New InvalidDataException("N001", numberBox)
			End If
			numberBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 必須チェックを行う
		''' </summary>
		''' <param name="editBox">チェック対象のeditBox</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(N001) を設定</exception>
		Public Shared Sub CheckRequire(ByVal editBox As GcTextBox)
			' The trimmed text is written back into the box, so this check strips leading and
			' trailing spaces from the input even when it passes.
			editBox.Text = editBox.Text.Trim()
			If editBox.Text.Equals(String.Empty) Then
				editBox.BackColor = Color.Pink
				Throw New InvalidDataException("N001", editBox)
			End If
			editBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 必須入力チェックを行う
		''' </summary>
		''' <param name="dateBox">チェック対象のdateBox</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(N001) を設定</exception>
		Public Shared Sub CheckRequire(ByVal dateBox As GcDateTime)
			Dim dt As DateTime? = dateBox.Value
			' For a Nullable(Of DateTime), Equals(Nothing) is True exactly when it has no value,
			' so this tests for an unset date.
			If dt.Equals(Nothing) Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N001", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 年月が200904以降の場合エラーとする
		''' </summary>
		''' <param name="tDate">判定対象の年月</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N138) を設定</exception>
		Public Shared Sub CheckRequire(ByVal tDate As String)
			' Despite the CheckRequire name, this overload only compares the text as an integer:
			' "200903" passes and "200904" throws N138. No control is attached and no colour
			' changes, and text that CInt cannot convert raises InvalidCastException instead.
			If CInt(tDate) >= 200904 Then
				Throw New InvalidDataException("N138")
			End If
		End Sub

		''' <summary>
		''' 必須チェックを行う
		''' </summary>
		''' <param name="maskBox">チェック対象のmaskBox</param>
		''' <exception cref="InvalidDataException">必須入力違反エラー(N001) を設定</exception>
		Public Shared Sub CheckRequire(ByVal maskBox As GcMask)
			' VB string equality treats Nothing as equal to String.Empty, so a Nothing Value also
			' fails, while a value made only of spaces passes.
			If maskBox.Value = String.Empty Then
				maskBox.BackColor = Color.Pink
				Throw New InvalidDataException("N001", maskBox)
			End If
			maskBox.BackColor = Color.White
		End Sub

		'*******************************************************************************************************
		'	範囲チェック
		'*******************************************************************************************************
		''' <summary>
		''' 期間範囲開始終了日付の相関チェックを行います
		''' </summary>
		''' <param name="fromDateBox">開始日付となるDateTimeBox</param>
		''' <param name="toDateBox">終了日付となるDateTimeBox</param>
		''' <exception cref="InvalidDataException">日付範囲違反エラー(N002) を設定</exception>
		Public Shared Sub CheckRange(ByVal fromDateBox As GcDateTime, ByVal toDateBox As GcDateTime)
			' Both required checks run first, so an empty box throws N001 on that box before
			' Value.Value, which throws on an unset date, is read.
			CheckRequire(fromDateBox)
			CheckRequire(toDateBox)
			' Only the date parts are compared, so the same day with different times passes; when
			' from is one day later than to, CompareTo is positive and the to box is blamed. The
			' from box keeps its colour until the check succeeds.
			If fromDateBox.Value.Value.Date.CompareTo(toDateBox.Value.Value.Date) > 0 Then
				toDateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N002", toDateBox)
			End If
			fromDateBox.BackColor = Color.White
			toDateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' ComboBoxの大小チェックを行います
		''' </summary>
		''' <param name="target">範囲チェック対象のComboBox</param>
		''' <param name="min">許容範囲の最小値</param>
		''' <param name="max">許容範囲の最大値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckRange(ByVal target As GcComboBox, ByVal min As Integer, ByVal max As Integer, ByVal msgCode As String)
			' Text is converted with CInt, so empty Text counts as 0 and is tested against min
			' like any number; with min 1 and max 12, "" fails, "12" passes and "13" fails.
			' Non-numeric text makes CInt throw InvalidCastException rather than
			' InvalidDataException.
			If CInt(IIf(target.Text = "", Nothing, target.Text)) < min OrElse CInt(IIf(target.Text = "", Nothing, target.Text)) > max Then
				target.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, target)
			End If
			target.BackColor = Color.White
		End Sub

		''' <summary>
		''' DateTimeBoxの範囲チェックを行います
		''' </summary>
		''' <param name="dateBox">範囲チェック対象のDateTimeBox</param>
		''' <param name="startDate">許容範囲の最小値</param>
		''' <param name="endDate">許容範囲の最大値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N002) を設定</exception>
		Public Shared Sub CheckRange(ByVal dateBox As GcDateTime, ByVal startDate As String, ByVal endDate As String)
			' Value.Value throws InvalidOperationException when the box is empty, so CheckRequire
			' on the box is needed first. startDate and endDate are inclusive bounds converted by
			' DateUtil.ToDate.
			Dim dt As DateTime = dateBox.Value.Value
			If (dt.Date.CompareTo(DateUtil.ToDate(startDate)) < 0) OrElse (dt.Date.CompareTo(DateUtil.ToDate(endDate)) > 0) Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N002", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' NumberBoxの範囲チェックを行います
		''' </summary>
		''' <param name="target">範囲チェック対象のNumberBox</param>
		''' <param name="min">許容範囲の最小値</param>
		''' <param name="max">許容範囲の最大値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckRange(ByVal target As GcNumber, ByVal min As Integer, ByVal max As Integer, ByVal msgCode As String)
			' Same conversion as the number CheckRequire: an empty box is taken as 0, so with min
			' 1 it fails and with min 0 it passes. Both bounds are inclusive.
			If CInt(IIf(target.Text = "", Nothing, target.Value)) < min OrElse CInt(IIf(target.Text = "", Nothing, target.Value)) > max Then
				target.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, target)
			End If
			target.BackColor = Color.White
		End Sub

		'*******************************************************************************************************
		'	未満・以上
		'*******************************************************************************************************
		''' <summary>
		'''	指定した値よりも未満または同値でなければエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="startDate">比較値（以上）</param>
		''' <exception cref="InvalidDataException">日付範囲違反エラー(N002) を設定</exception>
		Public Shared Sub CheckStartRange(ByVal dateBox As GcDateTime, ByVal startDate As String)
			' Inclusive lower bound: a date equal to startDate passes, a day earlier throws N002.
			' An empty box throws from Value.Value before any colour change.
			Dim dt As DateTime = dateBox.Value.Value
			If dt.Date.CompareTo(DateUtil.ToDate(startDate)) < 0 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N002", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		'''	指定した値よりも未満または同値でなければエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		Public Shared Sub CheckStartRange20160401(ByVal dateBox As GcDateTime)
			Dim dt As DateTime = dateBox.Value.Value
			' The lower bound is fixed in the code rather than passed in, and a failure reports
			' W084 instead of N002.
			If dt.Date.CompareTo(DateUtil.ToDate("20160401")) < 0 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("W084", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		'''	指定した値よりも未満または同値でなければエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="startDate">比較値（以上）</param>
		''' <exception cref="InvalidDataException">日付範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckStartRange(ByVal dateBox As GcDateTime, ByVal startDate As String, ByVal msgCode As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Same inclusive lower-bound test as the two-argument overload, with the message code
			' supplied by the caller.
			If dt.Date.CompareTo(DateUtil.ToDate(startDate)) < 0 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 指定した値より大きいならエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="endDate">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N002) を設定</exception>
		Public Shared Sub CheckEndRange(ByVal dateBox As GcDateTime, ByVal endDate As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Inclusive upper bound: a date equal to endDate passes, one day later fails.
			If dt.Date.CompareTo(DateUtil.ToDate(endDate)) > 0 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N002", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 指定した値がより大きいor等しいならエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="endDate">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N002) を設定</exception>
		Public Shared Sub CheckEndRange2(ByVal dateBox As GcDateTime, ByVal endDate As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Unlike CheckEndRange, equality also fails, so endDate itself is excluded and only
			' earlier dates pass.
			If (dt.Date.CompareTo(DateUtil.ToDate(endDate)) >= 0) Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N002", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 指定した値がより大きいor等しいならエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="endDate">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N148) を設定</exception>
		Public Shared Sub CheckEndRange3(ByVal dateBox As GcDateTime, ByVal endDate As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Identical comparison to CheckEndRange2; only the message code N148 differs.
			If (dt.Date.CompareTo(DateUtil.ToDate(endDate)) >= 0) Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N148", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 該当する期間が介護のものより大きいor等しいならエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="endDate">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N141) を設定</exception>
		Public Shared Sub CheckEndRangeForKaigoCondition1(ByVal dateBox As GcDateTime, ByVal endDate As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Same exclusive upper-bound test as CheckEndRange2, reporting N141.
			If (dt.Date.CompareTo(DateUtil.ToDate(endDate)) >= 0) Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N141", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 該当する期間が介護のものより大きいor等しいならエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="endDate">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N142) を設定</exception>
		Public Shared Sub CheckEndRangeForKaigoCondition2(ByVal dateBox As GcDateTime, ByVal endDate As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Same exclusive upper-bound test, reporting N142; the two Kaigo checks differ only in
			' the message shown.
			If (dt.Date.CompareTo(DateUtil.ToDate(endDate)) >= 0) Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N142", dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 指定した値がより大きいならエラーとする
		''' </summary>
		''' <param name="dateBox">ターゲット</param>
		''' <param name="endDate">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckEndRange(ByVal dateBox As GcDateTime, ByVal endDate As String, ByVal msgCode As String)
			Dim dt As DateTime = dateBox.Value.Value
			' Inclusive upper bound like the two-argument CheckEndRange, with the code supplied by
			' the caller.
			If dt.Date.CompareTo(DateUtil.ToDate(endDate)) > 0 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, dateBox)
			End If
			dateBox.BackColor = Color.White
		End Sub

		'*******************************************************************************************************
		'	排反チェック
		'*******************************************************************************************************
		''' <summary>
		''' 複数指定可能の項目の一つ以上が選択されているかチェックを行います
		''' </summary>
		''' <param name="checkBoxes">確認対象CheckBoxの配列 </param>
		''' <returns>一つ以上が選択されている場合はTRUE(該当なしの場合FALSE)</returns>
		Public Shared Function isChecked(ByVal checkBoxes As CheckBox()) As Boolean
			' Returns on the first checked box; an empty array returns False and a Nothing array
			' raises NullReferenceException. No colour changes and nothing is thrown.
			For Each c As CheckBox In checkBoxes
				If c.Checked Then
					Return True
				End If
			Next
			Return False
		End Function

		''' <summary>
		''' 期間（開始日、終了日）の重なりをチェックします
		''' </summary>
		''' <param name="startDateBox">開始日</param>
		''' <param name="endDateBox">終了日</param>
		''' <param name="startDate2">比較対象開始日</param>
		''' <param name="endDate2">比較対象終了日</param>
		''' <exception cref="InvalidDataException">期間重複（N004）を設定</exception>
		Public Shared Sub CheckOverlapping(ByVal startDateBox As GcDateTime, ByVal endDateBox As GcDateTime, ByVal startDate2 As String, ByVal endDate2 As String)
			Dim tStartDate As String = DateUtil.ToDominicalDate(startDateBox.Text, True)
			Dim tEndDate As String = DateUtil.ToDominicalDate(endDateBox.Text, False)
			' Fails when the other period ends after this start and no later than this end, or
			' when this end is after the other start and no later than the other end. Using day
			' numbers, with this period 10 to 20, an other period 5 to 15, 12 to 14 or 5 to 30
			' throws, while 20 to 30 or 5 to 10 passes because touching ends are allowed.
			If (endDate2.CompareTo(tStartDate) > 0 And endDate2.CompareTo(tEndDate) <= 0) OrElse
				(tEndDate.CompareTo(startDate2) > 0 And tEndDate.CompareTo(endDate2) <= 0) Then
				startDateBox.BackColor = Color.Pink
				endDateBox.BackColor = Color.Pink
				' Both boxes turn pink, but only the start box is attached to the exception.
				Throw New InvalidDataException("N004", startDateBox)
			End If
			startDateBox.BackColor = Color.White
			endDateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 期間（開始日、終了日）の重なりをチェックします
		''' </summary>
		''' <param name="startDateBox">開始日</param>
		''' <param name="endDateBox">終了日</param>
		''' <param name="startDate2">比較対象開始日</param>
		''' <param name="endDate2">比較対象終了日</param>
		''' <exception cref="InvalidDataException">期間重複（msgCode）を設定</exception>
		Public Shared Sub CheckOverlapping(ByVal startDateBox As GcDateTime, ByVal endDateBox As GcDateTime, ByVal startDate2 As String, ByVal endDate2 As String, ByVal msgCode As String)
			Dim tStartDate As String = DateUtil.ToDominicalDate(startDateBox.Text, True)
			Dim tEndDate As String = DateUtil.ToDominicalDate(endDateBox.Text, False)
			' Same overlap rule as the four-argument overload, with a caller-supplied message
			' code.
			If (endDate2.CompareTo(tStartDate) > 0 And endDate2.CompareTo(tEndDate) <= 0) OrElse
				(tEndDate.CompareTo(startDate2) > 0 And tEndDate.CompareTo(endDate2) <= 0) Then
				startDateBox.BackColor = Color.Pink
				endDateBox.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, startDateBox)
			End If
			startDateBox.BackColor = Color.White
			endDateBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 期間（開始日、終了日）の重なりをチェックします(健診専用)
		''' </summary>
		''' <param name="startDateBox">開始日</param>
		''' <param name="endDateBox">終了日</param>
		''' <param name="startDate2">比較対象開始日</param>
		''' <param name="endDate2">比較対象終了日</param>
		''' <exception cref="InvalidDataException">期間重複（msgCode）を設定</exception>
		Public Shared Sub CheckOverlappingHokenNo(ByVal startDateBox As GcDateTime, ByVal endDateBox As GcDateTime, ByVal startDate2 As String, ByVal endDate2 As String, ByVal msgCode As String)
			Dim tStartDate As String = DateUtil.ToDominicalDate(startDateBox.Text, True)
			Dim tEndDate As String = DateUtil.ToDominicalDate(endDateBox.Text, False)
			' Here all bounds are inclusive: the check fails when this start or this end lies
			' within startDate2 to endDate2, or when this period encloses that one. With the other
			' period 10 to 20, this period 20 to 30 fails because its start equals the other end,
			' whereas CheckOverlapping lets it pass.
			If Not (tStartDate.CompareTo(startDate2) >= 0 And tStartDate.CompareTo(endDate2) <= 0) AndAlso
				Not (tEndDate.CompareTo(startDate2) >= 0 And tEndDate.CompareTo(endDate2) <= 0) AndAlso
				Not (tStartDate.CompareTo(startDate2) <= 0 And tEndDate.CompareTo(endDate2) >= 0) Then
				startDateBox.BackColor = Color.White
				endDateBox.BackColor = Color.White
			Else
				startDateBox.BackColor = Color.Pink
				endDateBox.BackColor = Color.Pink
				' The exception carries no control, so a handler has none to focus even though
				' both boxes are pink.
				Throw New InvalidDataException(msgCode)
			End If
		End Sub

		'*******************************************************************************************************
		'	文字列チェック
		'*******************************************************************************************************
		''' <summary>
		''' 指定された桁数より大きいor小さい場合エラーとする
		''' </summary>
		''' <param name="editBox">ターゲット</param>
		''' <param name="requiredLength">対象の桁数</param>
		''' <exception cref="InvalidDataException">桁数違反エラー(N003) を設定</exception>
		Public Shared Sub CheckDigitNumber(ByVal editBox As GcTextBox, ByVal requiredLength As Integer)
			' The trimmed text is written back before the length test, so surrounding spaces
			' neither count nor survive. With requiredLength 10, "0123456789" passes and the same
			' text missing one digit throws N003.
			editBox.Text = editBox.Text.Trim()
			If editBox.Text.Length <> requiredLength Then
				editBox.BackColor = Color.Pink
				Throw New InvalidDataException("N003", editBox)
			End If
			editBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' Each of the first ten characters except the third (index 2) must satisfy Char.IsDigit,
		''' which also accepts non-ASCII decimal digits; the third may be anything. Text shorter
		''' than ten characters makes charArray(index) throw IndexOutOfRangeException instead of
		''' N159, characters after the tenth are not examined, and a pass leaves the colour
		''' untouched.
		''' </summary>
		Public Shared Sub CheckJigyosyoNoAlphanumeric(ByVal editBox As GcTextBox)
			Dim charArray As Char()
			Dim index As Integer
			For index = 0 To 9
				charArray = editBox.Text.ToCharArray()
				If index <> 2 AndAlso Not Char.IsDigit(charArray(index)) Then
					editBox.BackColor = Color.Pink
					Throw New InvalidDataException("N159", editBox)
				End If
			Next
		End Sub

		''' <summary>
		''' 任意の数字が指定された桁数より大きいor小さい場合エラーとする
		''' </summary>
		''' <param name="editBox">対象の数字が入ったマスクボックスコントロール</param>
		''' <param name="requiredLength">対象の桁数</param>
		''' <exception cref="InvalidDataException">桁数違反エラー(N003) を設定</exception>
		Public Shared Sub CheckDigitNumber(ByVal editBox As GcMask, ByVal requiredLength As Integer)
			' Unlike the GcTextBox overload, the trimmed value is only measured, not written back;
			' a Nothing Value makes Trim raise NullReferenceException.
			If editBox.Value.Trim().Length <> requiredLength Then
				editBox.BackColor = Color.Pink
				Throw New InvalidDataException("N003", editBox)
			End If
			editBox.BackColor = Color.White
		End Sub

		'*******************************************************************************************************
		'	大小チェック
		'*******************************************************************************************************
		''' <summary>
		''' targetのほうがsourceより大きいとエラー
		''' </summary>
		''' <param name="target">ターゲット</param>
		''' <param name="source">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckLowerThan(ByVal target As GcNumber, ByVal source As GcNumber, ByVal msgCode As String)
			' Both boxes are read with empty text as 0, so an empty source makes any positive
			' target fail: target 5 with source empty compares 5 > 0 and throws. Equal values
			' pass.
			If CInt(IIf(target.Text = "", Nothing, target.Value)) > CInt(IIf(source.Text = "", Nothing, source.Value)) Then
				target.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, target)
			End If
			target.BackColor = Color.White
		End Sub

		''' <summary>
		''' targetのほうがsourceより大きいとエラー
		''' </summary>
		''' <param name="target">ターゲット</param>
		''' <param name="source">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckLowerThan(ByVal target As GcNumber, ByVal source As Integer, ByVal msgCode As String)
			' Equal values pass; with source 10, target 11 throws and an empty target, read as 0,
			' passes.
			If CInt(IIf(target.Text = "", Nothing, target.Value)) > source Then
				target.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, target)
			End If
			target.BackColor = Color.White
		End Sub

		''' <summary>
		''' targetのほうがsourceより大きいとエラー
		''' </summary>
		''' <param name="target">ターゲット</param>
		''' <param name="source">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckLowerThan(ByVal target As Integer, ByVal source As Integer, ByVal msgCode As String)
			' Plain integer comparison: no colour changes and the exception has no control to
			' focus.
			If target > source Then
				Throw New InvalidDataException(msgCode)
			End If
		End Sub

		'*******************************************************************************************************
		'	大小チェック
		'*******************************************************************************************************
		''' <summary>
		''' targetのほうがsourceより小さいとエラー
		''' </summary>
		''' <param name="target">ターゲット</param>
		''' <param name="source">比較値</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(msgCode) を設定</exception>
		Public Shared Sub CheckGreaterThan(ByVal target As GcNumber, ByVal source As GcNumber, ByVal msgCode As String)
			' Mirror of CheckLowerThan: empty boxes count as 0 and equal values pass, so an empty
			' target fails whenever source is positive.
			If CInt(IIf(target.Text = "", Nothing, target.Value)) < CInt(IIf(source.Text = "", Nothing, source.Value)) Then
				target.BackColor = Color.Pink
				Throw New InvalidDataException(msgCode, target)
			End If
			target.BackColor = Color.White
		End Sub

		''' <summary>
		''' text box EditBox の値に英字の大文字, 半角スペースが含まれている場合例外を発生する
		''' </summary>
		''' <param name="editBox">対象のEditBox</param>
		''' <exception cref="InvalidDataException">ユーザー定義違反エラー(W017,W018) を設定</exception>
		Public Shared Sub CheckNumberSmallLetter(ByVal editBox As GcTextBox)
			' Scans left to right and reports the first offending character, so "ab C" throws W018
			' at the space before reaching C. Only the codes 65 to 90 and 32 are tested;
			' lower-case letters, digits and other symbols pass.
			Dim s As Char() = editBox.Text.ToCharArray()
			Dim num As Integer
			For i As Integer = 0 To editBox.Text.Length - 1
				num = Asc(s(i))
				If num >= A AndAlso num <= Z Then
					editBox.BackColor = Color.Pink
					Throw New InvalidDataException("W017", editBox)
				End If
				If num = SPACE Then
					editBox.BackColor = Color.Pink
					Throw New InvalidDataException("W018", editBox)
				End If
			Next
			editBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' dateBoxの年月が、処理可能な月（10日までは前月、11日以降は当月）以前であることをチェックします。
		''' </summary>
		''' <param name="dateBox">判定対象のdateBox</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(N026)を設定</exception>
		Public Shared Sub ChackDayOfFuture(ByVal dateBox As GcDateTime)
			Dim tDate As Integer = CInt(DateUtil.ToDominicalMonth(dateBox.Text.Replace(" ", String.Empty)))
			Dim nowDate As DateTime = DateTime.Now
			Dim nowMonth As Integer = CInt(DateUtil.ToDominicalMonth(nowDate))
			If nowDate.Day <= 10 Then
				nowMonth = CInt(nowDate.AddMonths(-1).ToString("yyyyMM"))
			End If
			If nowMonth < tDate Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N026", dateBox)
			End If
		End Sub

		''' <summary>
		''' dateBoxの日付が、200510以降であることをチェックします。
		''' </summary>
		''' <param name="dateBox">判定対象のdateBox</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(W031)を設定</exception>
		Public Shared Sub ChackDayOfMinYearsFormer(ByVal dateBox As GcDateTime)
			Dim tDate As Integer = CInt(DateUtil.ToDominicalMonth(dateBox.Text.Replace(" ", String.Empty)))
			' Months before the fixed bound throw W031; the bound month itself passes, and a pass
			' leaves the colour unchanged.
			If tDate < 200510 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("W031", dateBox)
			End If
		End Sub

		''' <summary>
		''' dateBoxの日付が、201204以降であることをチェックします。
		''' </summary>
		''' <param name="dateBox">判定対象のdateBox</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(W066)を設定</exception>
		Public Shared Sub ChackDayOfMinYearsFormer24(ByVal dateBox As GcDateTime)
			Dim tDate As Integer = CInt(DateUtil.ToDominicalMonth(dateBox.Text.Replace(" ", String.Empty)))
			' Same pattern as ChackDayOfMinYearsFormer with a later bound and code W066.
			If tDate < 201204 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("W066", dateBox)
			End If
		End Sub

		''' <summary>
		''' dateBoxの年月が、当月または翌月であることをチェックします。
		''' </summary>
		''' <param name="dateBox">判定対象のdateBox</param>
		''' <returns>当月の場合はTRUE、翌月の場合はFALSE</returns>
		''' <exception cref="InvalidDataException">範囲違反エラー(N056)を設定</exception>
		Public Shared Function ChackDayOfNextMonth(ByVal dateBox As GcDateTime) As Boolean
			Dim flg As Boolean = True
			Dim tDate As Integer = CInt(DateUtil.ToDominicalMonth(dateBox.Text.Replace(" ", String.Empty)))
			Dim nowDate As DateTime = DateTime.Now
			Dim lastMonth As Integer = CInt(DateUtil.ToDominicalMonth(nowDate.AddMonths(-1)))
			Dim nowMonth As Integer = CInt(DateUtil.ToDominicalMonth(nowDate.AddMonths(1)))
			' Only the current and next month pass, because the variable named nowMonth holds next
			' month. For current month M, M-1 throws N056, M returns True, M+1 returns False and
			' M+2 throws.
			If nowMonth < tDate Or lastMonth >= tDate Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("N056", dateBox)
			ElseIf nowMonth = tDate Then
				flg = False
			End If
			Return flg
		End Function

		'*******************************************************************************************************
		'	半角スペースチェック
		'*******************************************************************************************************
		''' <summary>
		''' text box EditBox の値に半角スペースが含まれている場合例外を発生する
		''' </summary>
		''' <param name="editBox">対象のEditBox</param>
		''' <exception cref="InvalidDataException">ユーザー定義違反エラー(N025) を設定</exception>
		Public Shared Sub CheckContainHalfSpace(ByVal editBox As GcTextBox)
			' Compares lengths before and after removing ASCII spaces, so a half-width space
			' anywhere, even leading or trailing, fails, while a full-width space passes. The text
			' is not trimmed first.
			If editBox.Text.Length <> editBox.Text.Replace(" ", String.Empty).Length Then
				editBox.BackColor = Color.Pink
				Throw New InvalidDataException("N025", editBox)
			End If
			editBox.BackColor = Color.White
		End Sub

		''' <summary>
		''' 事業所継続フラグ用
		''' dateBoxの日付が、201504以降であることをチェックします。
		''' </summary>
		''' <param name="dateBox">判定対象のdateBox</param>
		''' <exception cref="InvalidDataException">範囲違反エラー(W068)を設定</exception>
		Public Shared Sub ChackSODayOfMinYearsFormer(ByVal dateBox As GcDateTime)
			Dim tDate As Integer = CInt(DateUtil.ToDominicalMonth(dateBox.Text.Replace(" ", String.Empty)))
			' Same pattern as the other minimum-month checks, with bound 201504 and code W068; a
			' pass leaves the colour unchanged.
			If tDate < 201504 Then
				dateBox.BackColor = Color.Pink
				Throw New InvalidDataException("W068", dateBox)
			End If
		End Sub

		''' <summary>
		''' 受取人名に不正な文字がないかチェックする
		''' </summary>
		''' <param name="checkObject">チェック対象のコントロール</param>
		''' <exception cref="InvalidDataException">ユーザー定義違反エラー(N134) を設定</exception>
		Public Shared Sub CheckUnicodeCharacterInclude(ByVal checkObject As Object)
			Try
				' Dispatch uses the exact runtime type name, so a subclass of either editor is not
				' matched, and any other type returns with nothing done.
				Dim name As String = checkObject.GetType().FullName
				If name = "GrapeCity.Win.Editors.GcTextBox" Then
					Dim EditBox As GcTextBox = CType(checkObject, GcTextBox)
					' Empty text skips the character check and clears any earlier pink. The
					' Boolean result of the typed overload is discarded, since that overload shows
					' its own dialog.
					If EditBox.Text <> "" Then
						CheckUnicodeCharacterInclude(EditBox)
					Else
						EditBox.BackColor = Color.White
					End If
				ElseIf name = "GrapeCity.Win.Editors.GcComboBox" Then
					Dim ComboBox As GcComboBox = CType(checkObject, GcComboBox)
					If ComboBox.Text <> "" Then
						CheckUnicodeCharacterInclude(ComboBox)
					Else
						ComboBox.BackColor = Color.White
					End If

				End If
			Catch ex As System.Exception
				' Anything escaping here is logged with the control's type name and shown as an
				' error dialog, so nothing is rethrown to the caller.
				Util.Logger.LogUtil.WriteLog(ex, checkObject.GetType().FullName)
				MessageBoxViewer.ShowErrorDialog(ex)
			End Try
		End Sub

		''' <summary>
		''' テキストボックスの値に不正な文字がないかチェックする
		''' </summary>
		''' <param name="checkObject">チェック対象のテキストボックス</param>
		''' <exception cref="InvalidDataException">ユーザー定義違反エラー(N134) を設定</exception>
		Public Shared Function CheckUnicodeCharacterInclude(ByVal checkObject As GcTextBox) As Boolean
			' A new QCA01 is created per call. count, numArray, strArray and str are read after
			' GetCharacterCode02 returns, so they serve as its outputs; only a return of 0 is
			' treated as a completed check.
			Dim characterChecker As Qsec.QCA01 = New Qsec.QCA01()
			Dim count As Integer = 0
			Dim numArray As Integer() = Nothing
			Dim strArray As String() = Nothing
			Dim str As String = Nothing
			' New String(1) sizes by upper bound, giving two slots: positions go in the first and
			' the matching characters in the second.
			Dim strParams As String() = New String(1) {}
			Try
				' The InvalidDataException thrown below is caught by this same method, which shows
				' the dialog and focuses the control, so the caller never receives it. A caught
				' exception returns True; other paths return False. When GetcheckStatus is False, nothing is checked and the color is
				' left as it was.
				If Util.Info.CheckInfo.GetInstance().GetcheckStatus() Then
					' A non-zero return throws a plain Exception, which the second Catch logs
					' together with str and shows as an error dialog.
					If characterChecker.GetCharacterCode02(checkObject.Text, count, numArray, strArray, str) = 0 Then
						' A count of 1 means characters were found; any other count clears the
						' colour and returns False.
						If count = 1 Then
							checkObject.BackColor = Color.Pink
							' Builds comma-separated lists with no trailing separator; positions 3
							' and 7 with characters x and y give "3文字目, 7文字目" and "x, y".
							For i As Integer = 0 To numArray.Length - 1
								If i < numArray.Length - 1 Then
									strParams(0) = strParams(0) & numArray.GetValue(i).ToString() & "文字目, "
									strParams(1) = strParams(1) & strArray.GetValue(i).ToString() & ", "
								Else
									strParams(0) = strParams(0) & numArray.GetValue(i).ToString() & "文字目"
									strParams(1) = strParams(1) & strArray.GetValue(i).ToString()
								End If
							Next
							' The control is attached so the handler below can focus it once the
							' dialog closes.
							Throw New InvalidDataException("N134", strParams, checkObject)
						Else
							checkObject.BackColor = Color.White
							Return False
						End If
					Else
						Throw New Exception()
					End If
				End If
			Catch d As InvalidDataException
				' GetParams supplies the two joined lists as the parameters of the N134 message.
				MessageBoxViewer.ShowDialog(d.GetCode(), d.GetParams())
				If d.GetControl() IsNot Nothing Then
					d.GetControl().Focus()
				End If
				Return True
			Catch ex As Exception
				Util.Logger.LogUtil.WriteLog(ex, str)
				MessageBoxViewer.ShowErrorDialog(ex)
				Return True
			End Try
			Return False
		End Function

		''' <summary>
		''' コンボボックスの値に不正な文字がないかチェックする
		''' </summary>
		''' <param name="checkObject">チェック対象のコンボボックス</param>
		''' <exception cref="InvalidDataException">ユーザー定義違反エラー(N134) を設定</exception>
		Public Shared Function CheckUnicodeCharacterInclude(ByVal checkObject As GcComboBox) As Boolean
			' Same steps as the GcTextBox overload applied to the combo box text, including
			' catching its own exceptions, showing the dialog and returning True on any caught
			' exception.
			Dim characterChecker As Qsec.QCA01 = New Qsec.QCA01()
			Dim count As Integer = 0
			Dim numArray As Integer() = Nothing
			Dim strArray As String() = Nothing
			Dim str As String = Nothing
			Dim strParams As String() = New String(1) {}
			Try
				If Util.Info.CheckInfo.GetInstance().GetcheckStatus() Then
					If characterChecker.GetCharacterCode02(checkObject.Text, count, numArray, strArray, str) = 0 Then
						If count = 1 Then
							checkObject.BackColor = Color.Pink
							For i As Integer = 0 To numArray.Length - 1
								If i < numArray.Length - 1 Then
									strParams(0) = strParams(0) & numArray.GetValue(i).ToString() & "文字目, "
									strParams(1) = strParams(1) & strArray.GetValue(i).ToString() & ", "
								Else
									strParams(0) = strParams(0) & numArray.GetValue(i).ToString() & "文字目"
									strParams(1) = strParams(1) & strArray.GetValue(i).ToString()
								End If
							Next
							Throw New InvalidDataException("N134", strParams, checkObject)
						Else
							checkObject.BackColor = Color.White
							Return False
						End If
					Else
						Throw New Exception()
					End If
				End If
			Catch d As InvalidDataException
				MessageBoxViewer.ShowDialog(d.GetCode(), d.GetParams())
				If d.GetControl() IsNot Nothing Then
					d.GetControl().Focus()
				End If
				Return True
			Catch ex As Exception
				Util.Logger.LogUtil.WriteLog(ex, str)
				MessageBoxViewer.ShowErrorDialog(ex)
				Return True
			End Try
			Return False
		End Function
	End Class
End Namespace
