' Validates the form's inputs and supplies a few display helpers. Most shared Check methods follow
' one pattern. When a value fails, the control turns pink and an InvalidDataException with a
' message code, usually also the control, is thrown. Otherwise the control is reset to white, so a
' later passing call clears an earlier mark. CheckLifeInsurance runs CheckRequire and then
' CheckTotal on pairs of number boxes. The instance predicates read the spread sheet,
' icmb_Syobyomei and optionStyle. The exclude helpers turn a comma-separated string into a list
' and search it.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Common
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports FarPoint.Win.Spread

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class TokuteiForm
    Inherits System.Windows.Forms.Form

#Region "メンバ変数"

#End Region

    ''' <summary>
    ''' Fills lbl_Comment from the calc period and limit count. If GetCalcPriod is empty, the label
    ''' keeps its previous text, and a non-numeric period makes CInt throw. Periods 2 to 7 put the
    ''' name looked up through DataController.GetCalcPriods before the count. Period 8 clears the
    ''' label. Period 16 shows the count times six, so a limit of 2 shows 12回. Any other value shows
    ''' the plain count.
    ''' </summary>
    Private Sub CommentDisplay(ByVal medicalCare As MedicalCare)

        If Not medicalCare.GetCalcPriod.Equals(String.Empty) Then

            Dim controller As DataController = New DataController
            Dim calcPeriod As Integer = CInt(medicalCare.GetCalcPriod)

            Select Case calcPeriod
                Case 2, 3, 4, 5, 6, 7

                    lbl_Comment.Text = "→※" & _
                                   controller.GetCalcPriods(medicalCare.GetCalcPriod).GetName & _
                                   " " & _
                                   medicalCare.GetLimitCount.ToString & _
                                   "回"
                Case 8
                    lbl_Comment.Text = String.Empty
                Case 16
                    lbl_Comment.Text = "→※制限回数 " & _
                                   (medicalCare.GetLimitCount * 6).ToString & _
                                   "回"

                Case Else
                    lbl_Comment.Text = "→※制限回数 " & _
                                   medicalCare.GetLimitCount.ToString & _
                                   "回"

            End Select
        End If

    End Sub

    ''' <summary>
    ''' 傷病名が入力されているか調査する
    ''' </summary>
    ''' <returns>true:入力  false:未入力</returns>
    ''' <remarks></remarks>
    Public Function IsSyobyomei() As Boolean

        ' Only an exactly empty Text counts as missing, so text made only of spaces is reported as
        ' entered.
        If icmb_Syobyomei.Text.Equals(String.Empty) Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' 特定項目が入力されているか調査する
    ''' </summary>
    ''' <returns>true:入力 falase:未入力</returns>
    ''' <remarks></remarks>
    Public Function IsTokutei() As Boolean

        ' Any row in the sheet counts as entered, whether it is a main row or a sub row.
        If spr_TokuteiList_Sheet1.Rows.Count > 0 Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' 特定のメイン情報か判断する(最終行めのIDは空欄のはず)
    ''' </summary>
    ''' <param name="index">行インデックス</param>
    ''' <returns>True:メイン False:サブ</returns>
    ''' <remarks></remarks>
    Private Function IsMainTokutei(ByVal index As Integer) As Boolean
        ' A row is a main row when it is the last row, or when the next row has a non-empty value
        ' in column 1. An empty column 1 in the next row makes the current row a sub row. With no
        ' rows the result is False.
        Dim dataModel As Model.ISheetDataModel = spr_TokuteiList_Sheet1.Models.Data
        If dataModel.RowCount = 0 Then
            Return False
        End If


        ' This test must come before the read below, because for the last row index + 1 would be
        ' past the end. For three rows, index 2 returns True here, since RowCount 3 equals 2 + 1.
        If dataModel.RowCount = index + 1 Then
            Return True
        End If

        Dim textId As String = dataModel.GetValue(index + 1, 1).ToString
        If textId.Equals(String.Empty) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 生命保険の場合
    ''' </summary>
    ''' <returns>true:生命保険 false:生命保険以外</returns>
    ''' <remarks></remarks>
    Public Function IsLifeInsurance() As Boolean
        ' True only when the user is flagged for life insurance and IsLifeInsuranceMore is off.
        ' IsLifeInsurances below makes the same test with that flag on, so at most one of the two
        ' returns True.
        If optionStyle.GetBasicInfo.GetUser.IsLifeInsurance AndAlso Not optionStyle.GetBasicInfo.IsLifeInsuranceMore Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 生命保険（複数人）の場合
    ''' </summary>
    ''' <returns>true:生命保険 false:生命保険以外</returns>
    ''' <remarks>生命保険は2種類目を記録した場合のみチェックを行う</remarks>
    Public Function IsLifeInsurances() As Boolean
        If optionStyle.GetBasicInfo.GetUser.IsLifeInsurance AndAlso optionStyle.GetBasicInfo.IsLifeInsuranceMore Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 生命保険のチェック
    ''' </summary>
    ''' <param name="restriction">メイン 記号・番号（記載欄No:６９　記載コード：０１）</param>
    ''' <param name="publicExpense1">サブ 公費１ 負担者番号</param>
    ''' <param name="publicExpense2">サブ 公費２ 負担者番号</param>
    ''' <param name="publicExpense3">サブ 公費３ 負担者番号</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckLifeInsurance(ByVal restriction As GrapeCity.Win.Editors.GcNumber, _
                                                   ByVal publicExpense1 As GrapeCity.Win.Editors.GcNumber, _
                                                   ByVal publicExpense2 As GrapeCity.Win.Editors.GcNumber, _
                                                   ByVal publicExpense3 As GrapeCity.Win.Editors.GcNumber, _
                                                   ByVal basicInfo As Business.Invoice.TO.BasicInfo)

        ' Positions 1 and 2 are checked first, then positions 2 and 3, and both pairs can run in
        ' one call. A failure in the first pair throws before the second pair is examined. The
        ' restriction box holds the expected sum for each pair that runs.
        If basicInfo.GetLawNo(1).Equals("12") AndAlso _
           basicInfo.GetLawNo(2).Equals("12") Then
            CheckRequire(publicExpense1, publicExpense2)
            CheckTotal(publicExpense1, publicExpense2, restriction)
        End If

        If basicInfo.GetLawNo(2).Equals("12") AndAlso _
           basicInfo.GetLawNo(3).Equals("12") Then
            CheckRequire(publicExpense2, publicExpense3)
            CheckTotal(publicExpense2, publicExpense3, restriction)
        End If

    End Sub

    ''' <summary>
    ''' 途中にスペースが入っていないか調べます
    ''' </summary>
    ''' <param name="comboBox">チェック対象のテキスト入力項目</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckContainHalfSpace(ByVal comboBox As GrapeCity.Win.Editors.GcComboBox)

        ' Compares the length before and after removing half-width spaces, so "a b" (3 vs 2)
        ' fails. Leading and trailing spaces also fail, while full-width spaces are not counted.
        If comboBox.Text.Length <> comboBox.Text.Replace(" ", "").Length Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("W041", comboBox)
        End If
        comboBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' バイト数と文字数が一致しない場合に不正とする
    ''' </summary>
    ''' <param name="comboBox">チェック対象のテキスト</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckHalfwidth(ByVal comboBox As GrapeCity.Win.Editors.GcComboBox)

        ' Passes only when every character takes two bytes in Shift_JIS. "ＡＢ" gives 4 bytes for 2
        ' characters and passes, while "AB" gives 2 bytes and fails. Empty text gives 0 against 0
        ' and passes.
        Dim byteLength As Integer = Encoding.GetEncoding("Shift_JIS").GetByteCount(comboBox.Text)
        If Not byteLength.Equals(comboBox.Text.Length * 2) Then

            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("W042", comboBox)
        End If

        comboBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' 長さチェック
    ''' </summary>
    ''' <param name="comboBox">チェック対象のテキスト</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckDigitNumber(ByVal comboBox As GrapeCity.Win.Editors.GcComboBox)

        ' Counts characters, not bytes: 50 characters pass and 51 fail.
        If comboBox.Text.Length > 50 Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("W040", comboBox)
        End If

        comboBox.BackColor = Color.White

    End Sub


    ''' <summary>
    ''' 未入力チェック(LeaveイベントでTextに入力された文字の空白文字を除去する)
    ''' </summary>
    ''' <param name="comboBox">未入力チェック対象のオブジェクト</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckRequire(ByVal comboBox As GrapeCity.Win.Editors.GcComboBox)
        ' The trimmed text is written back to the control, so leading and trailing spaces are
        ' removed even when the check then fails.
        comboBox.Text = comboBox.Text.Trim()
        If comboBox.Text.Equals(String.Empty) Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("N001", comboBox)
        End If
        comboBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' 項目間の相関チェック
    ''' </summary>
    ''' <param name="comboBox">傷病</param>
    ''' <param name="labelBox">メイン保険</param>
    ''' <param name="labelCode">傷病入力禁止コード</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckCorrelation(ByVal comboBox As GrapeCity.Win.Editors.GcComboBox, _
                                                 ByVal labelBox As Label, _
                                                 ByVal labelCode As String)

        ' Fails when the label text exactly equals the given code. The combo box's own text is
        ' never read; the box is only recoloured.
        If labelCode.Equals(labelBox.Text) Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("N085", comboBox)
        End If
        comboBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' 未入力チェック
    ''' </summary>
    ''' <param name="numberBox1">公費１ 負担者番号</param>
    ''' <param name="numberBox2">公費２ 負担者番号</param>
    ''' <remarks>公費１、２のいずれかの入力を求める</remarks>
    Public Overloads Shared Sub CheckRequire(ByVal numberBox1 As GrapeCity.Win.Editors.GcNumber, ByVal numberBox2 As GrapeCity.Win.Editors.GcNumber)

        ' Each Value goes through Convert.ToInt32 before the comparison, and only both being zero
        ' fails. Both boxes are marked, but the exception carries no control, unlike the
        ' single-control checks.
        If Convert.ToInt32(numberBox1.Value) = 0 AndAlso Convert.ToInt32(numberBox2.Value) = 0 Then
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            Throw New InvalidDataException("N001")
        End If

        numberBox1.BackColor = Color.White
        numberBox2.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' 記号・番号と公費１、２の番号が一致するか
    ''' </summary>
    ''' <param name="numberBox1">サブ 公費 負担者番号</param>
    ''' <param name="numberBox2">サブ 公費　負担者番号</param>
    ''' <param name="numberBox3">メイン 記号・番号（記載欄No:６９　記載コード：０１）</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub CheckTotal(ByVal numberBox1 As GrapeCity.Win.Editors.GcNumber, ByVal numberBox2 As GrapeCity.Win.Editors.GcNumber, ByVal numberBox3 As GrapeCity.Win.Editors.GcNumber)

        ' For example, 3000 and 2000 against 5000 pass, but against 6000 both sub boxes turn pink.
        ' The third box is only compared and is never recoloured.
        If Convert.ToInt32(numberBox1.Value) + Convert.ToInt32(numberBox2.Value) <> Convert.ToInt32(numberBox3.Value) Then
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            Throw New InvalidDataException("W037")
        End If

        numberBox1.BackColor = Color.White
        numberBox2.BackColor = Color.White

    End Sub

    Public Function IsCancel() As Boolean
        Return cancelFlag
    End Function

    Private Sub tab_LeftSelected(ByVal tabIndex As Integer)

        tab_Info.SelectedIndex = tabIndex

    End Sub

    ''' <summary>
    ''' 除外条件を取得
    ''' MODIFY 2013/07/09　帳票指摘事項対応
    ''' </summary>
    ''' <param name="styleNo">書式番号</param>
    ''' <returns>除外条件</returns>
    ''' <remarks></remarks>
    Private Shared Function SetExcludeCondition(ByVal styleNo As String) As ArrayList

        Dim dataList As New ArrayList
        Try
            ' ExcludeCondition.GetInstance supplies a comma-separated string for the style number.
            ' Split on an empty string returns one empty element, so the returned list always has
            ' at least one entry.
            Dim excludeRecord As String = ExcludeCondition.GetInstance.GetIdentificationNo(styleNo)
            Dim targetRecord As String

            For Each targetRecord In Split(excludeRecord, ",")

                dataList.Add(targetRecord)

            Next
            Return dataList
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' 除外条件に一致するか
    ''' MODIFY 2013/07/09　帳票指摘事項対応
    ''' </summary>
    ''' <param name="checkIdNo">対象識別番号</param>
    ''' <param name="identificationNo">除外条件</param>
    ''' <returns>True:一致</returns>
    ''' <remarks></remarks>
    Private Shared Function IsExcludeCondition(ByVal checkIdNo As String, ByVal identificationNo As ArrayList) As Boolean

        Dim index As Integer = 0
        Try
            ' Entries are scanned in order, and the first empty entry ends the search with False.
            ' So for "A,,B" a check of "B" returns False. A match found before any empty entry
            ' returns True.
            For index = 0 To identificationNo.Count - 1

                If identificationNo(index).Equals(String.Empty) Then
                    Return False

                ElseIf identificationNo(index).Equals(checkIdNo) Then
                    Return True

                End If

            Next
            Return False

        Catch ex As Exception
            Throw ex
        End Try

    End Function

#Region "全角文字チェック"
    ''' <summary>
    ''' 全角チェック 
    ''' </summary> 
    ''' <param name="sender">UIコンポーネント</param> 
    ''' <remarks></remarks>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Tekiyou.Leave, icmb_Syobyomei.Leave
        ' Runs when focus leaves either ied_Tekiyou or icmb_Syobyomei, and passes the sender
        ' unchanged to UIDataValidator.CheckUnicodeCharacterInclude.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

#End Region

End Class
End Namespace
