' Edits an office address in a modal dialog. The caller opens it with ShowDialog, passing an
' OfficeAddress and a CommonInfo, and the address fills the zip box, two address lines and six
' number boxes. Phone and fax strings are split on hyphens into three boxes each, then rebuilt the
' same way on 確定. btn_Kakutei_Click runs CheckAddressData and writes the fields into the held
' address object. Any validation failure is reported through MessageBoxViewer and leaves the
' dialog open. When CommonInfo.IsReference is true the form is read-only.
Imports CustomControl
Imports Common
Imports UI.Common
Imports Business.Ledger
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports System.Text

Namespace UI.Ledger
Public Class OfficeLedgerAddressForm
    Inherits Form

    ''' <summary>
    ''' Set by ShowDialog from the caller's argument, or to a new instance when none is given. 確定
    ''' writes the edited fields into it, and ClearAddress sets it to Nothing.
    ''' </summary>
    Private address As OfficeAddress
    ''' <summary>
    ''' Replaced by ShowDialog before the form loads and may then be Nothing. Every reader checks
    ''' for Nothing and treats that case as edit mode.
    ''' </summary>
    Private tepCommInfo As New CommonInfo()

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ShowDialogメソッドの拡張
    ''' </summary>
    ''' <param name="owner">ownerオブジェクト</param>
    ''' <param name="address">親画面から引き渡される所在地情報</param>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByRef address As Business.Ledger.MOffice.TO.OfficeAddress, ByVal strCommInfo As CommonInfo) As DialogResult
        ' Both fields must be set before MyBase.ShowDialog, because the Load handler and
        ' SetAllBackgroundColor read tepCommInfo.
        Me.address = address
        Me.tepCommInfo = strCommInfo
        If Not address Is Nothing Then
            ims_YubinNo.Text = address.GetZipCode()
            ied_Shozaichi1.Text = address.GetAddress1()
            ied_Shozaichi2.Text = address.GetAddress2()
            ' A stored phone such as 03-1234-5678 splits into three parts, one per box. Any other
            ' shape clears all three boxes; for example, an empty string or a number without
            ' hyphens yields a single part.
            Dim _TelNo() As String = address.GetPhoneNumber().Split("-".ToCharArray)
            If _TelNo.Length = 3 Then
                ied_Bangou1.Text = _TelNo(0)
                ied_Bangou2.Text = _TelNo(1)
                ied_Bangou3.Text = _TelNo(2)
            Else
                ied_Bangou1.Text = String.Empty
                ied_Bangou2.Text = String.Empty
                ied_Bangou3.Text = String.Empty
            End If
            ' The fax number follows the same three-part rule as the phone number.
            Dim _FaxNo() As String = address.GetFaxNumber().Split("-".ToCharArray)
            If _FaxNo.Length = 3 Then
                ied_Bangou4.Text = _FaxNo(0)
                ied_Bangou5.Text = _FaxNo(1)
                ied_Bangou6.Text = _FaxNo(2)
            Else
                ied_Bangou4.Text = String.Empty
                ied_Bangou5.Text = String.Empty
                ied_Bangou6.Text = String.Empty
            End If
        Else
            ' No address given: a new one for 確定 to fill goes back through the ByRef argument.
            address = New OfficeAddress()
            Me.address = address
        End If
        Me.ActiveControl = Me.ims_YubinNo
        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' 親フォームが所在地情報をnullにした場合にコントロールをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearAddress()
        ' Empties every input and drops the address reference. Backgrounds are reset through
        ' SetAllBackgroundColor, so in reference mode the zip box keeps its tint.
        Me.ims_YubinNo.Text = String.Empty
        Me.ied_Shozaichi1.Text = String.Empty
        Me.ied_Shozaichi2.Text = String.Empty
        Me.ied_Bangou1.Text = String.Empty
        Me.ied_Bangou2.Text = String.Empty
        Me.ied_Bangou3.Text = String.Empty
        Me.ied_Bangou4.Text = String.Empty
        Me.ied_Bangou5.Text = String.Empty
        Me.ied_Bangou6.Text = String.Empty
        Me.address = Nothing
        Me.SetAllBackgroundColor(Color.White)
    End Sub

    ''' <summary>
    ''' キャンセルボタン押下処理
    ''' </summary>
    ''' <param name="sender">イベント発生Object</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Clears any pink error highlighting before closing. DialogResult is not set to OK here,
        ' so the caller does not receive OK.
        Me.SetAllBackgroundColor(Color.White)
        Me.Close()
    End Sub

    ''' <summary>
    ''' 確定ボタン押下処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元へのオブジェクト</param>
    ''' <param name="e">イベント データを含む EventArgs</param>
    ''' <remarks>入力値の妥当性チェックを行い、問題なければ所在地情報セットして画面を閉じます。</remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            ' Throws InvalidDataException at the first failing group, so none of the Set calls
            ' below run and the address keeps its earlier values. The zip is stored without
            ' hyphens, so 123-4567 is saved as 1234567.
            Me.CheckAddressData()

            ' データセット
            Me.address.SetZipCode(Me.ims_YubinNo.Text.Replace("-", ""))
            Me.address.SetAddress1(Me.ied_Shozaichi1.Text)
            Me.address.SetAddress2(Me.ied_Shozaichi2.Text)
            ' Both builders rely on CheckAddressData having ensured that each group of three boxes
            ' is either all empty or all filled.
            Me.address.SetPhoneNumber(Me.GetPhoneNumber())
            Me.address.SetFaxNumber(Me.GetFaxNumber())
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As InvalidDataException
            ' The exception carries a message code and the offending control. Focus moves to that
            ' control so the user can correct it while the dialog stays open.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            ' Any other error is reported as well, and the dialog stays open.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 全入力エリアの背景設定を行う
    ''' </summary>
    ''' <param name="color">色</param>
    ''' <remarks></remarks>
    Private Sub SetAllBackgroundColor(ByVal color As Color)

        ' In reference mode the zip box keeps the same tint the Load handler gives it. Every other
        ' box takes the requested color.
        If tepCommInfo Is Nothing OrElse Not (tepCommInfo.IsReference) Then
            ims_YubinNo.BackColor = color
        Else
            ims_YubinNo.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        End If
        ied_Shozaichi1.BackColor = color
        ied_Shozaichi2.BackColor = color
        ied_Bangou1.BackColor = color
        ied_Bangou2.BackColor = color
        ied_Bangou3.BackColor = color
        ied_Bangou4.BackColor = color
        ied_Bangou5.BackColor = color
        ied_Bangou6.BackColor = color

    End Sub

    ''' <summary>
    ''' 所在地入力のチェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckAddressData()
        ' Starts from white so that highlighting left by an earlier failed attempt is cleared.
        ' Each group turns pink only when it fails.
        Me.SetAllBackgroundColor(Color.White)

        '-- データセット
        Dim yubinNo As String = String.Empty

        ' 今回は空白も入る可能性があるため
        If Me.ims_YubinNo.Text.Replace("-", "").TrimEnd.Length = 0 Then
            yubinNo = Me.ims_YubinNo.Text.Replace("-", "").Trim
        Else
            yubinNo = Me.ims_YubinNo.Text.Replace("-", "").TrimEnd
        End If

        ' 郵便番号 
        If yubinNo.Length <> 0 AndAlso yubinNo.Length <> 7 Then
            ' yubinNo has its hyphens removed and trailing blanks dropped. 123-4567 becomes
            ' 1234567, length 7, and passes, while 123-45 gives length 5 and lands here. An
            ' all-blank box gives length 0 and is allowed. Leading blanks still count toward the
            ' length.
            Me.ims_YubinNo.BackColor = Color.Pink
            Throw New InvalidDataException("WKW008", Me.ims_YubinNo)
        End If
        Me.ims_YubinNo.BackColor = Color.White

        ' 電話番号 
        Dim tel1 As String = Me.ied_Bangou1.Text
        Dim tel2 As String = Me.ied_Bangou2.Text
        Dim tel3 As String = Me.ied_Bangou3.Text

        ' The group passes when all three boxes are empty or all three hold text; only a partial
        ' entry fails. Each box is compared exactly with an empty string, so a box holding only
        ' spaces counts as filled.
        If Not tel1.Equals(String.Empty) OrElse _
           Not tel2.Equals(String.Empty) OrElse _
           Not tel3.Equals(String.Empty) Then

            If tel1.Equals(String.Empty) OrElse _
               tel2.Equals(String.Empty) OrElse _
               tel3.Equals(String.Empty) Then
                Me.ied_Bangou1.BackColor = Color.Pink
                Me.ied_Bangou2.BackColor = Color.Pink
                Me.ied_Bangou3.BackColor = Color.Pink
                ' All three boxes turn pink, but the first box is the one passed for focusing.
                Throw New InvalidDataException("WKW009", Me.ied_Bangou1)
            End If
        End If
        Me.ied_Bangou1.BackColor = Color.White
        Me.ied_Bangou2.BackColor = Color.White
        Me.ied_Bangou3.BackColor = Color.White

        ' FAX番号 
        Dim fax1 As String = Me.ied_Bangou4.Text
        Dim fax2 As String = Me.ied_Bangou5.Text
        Dim fax3 As String = Me.ied_Bangou6.Text

        ' Same all-or-nothing rule as the phone group, with its own message code.
        If Not fax1.Equals(String.Empty) OrElse _
           Not fax2.Equals(String.Empty) OrElse _
           Not fax3.Equals(String.Empty) Then

            If fax1.Equals(String.Empty) OrElse _
               fax2.Equals(String.Empty) OrElse _
               fax3.Equals(String.Empty) Then
                Me.ied_Bangou4.BackColor = Color.Pink
                Me.ied_Bangou5.BackColor = Color.Pink
                Me.ied_Bangou6.BackColor = Color.Pink
                Throw New InvalidDataException("WKW010", Me.ied_Bangou4)
            End If
        End If
        Me.ied_Bangou4.BackColor = Color.White
        Me.ied_Bangou5.BackColor = Color.White
        Me.ied_Bangou6.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 電話番号組み立て
    ''' </summary>
    ''' <returns>電話番号</returns>
    ''' <remarks></remarks>
    Private Function GetPhoneNumber() As String
        'テレフォンを電話番号表示へ変換
        If Me.ied_Bangou1.Text.Equals(String.Empty) Then
            ' Only the first box is checked. After CheckAddressData passes, an empty first box
            ' means all three are empty, so the stored phone becomes an empty string.
            Return String.Empty
        End If

        ' Boxes holding 03, 1234 and 5678 give 03-1234-5678. This is the three-part form that
        ' ShowDialog splits back into the boxes.
        Dim strList As New StringBuilder
        strList.Append(Me.ied_Bangou1.Text)
        strList.Append("-")
        strList.Append(Me.ied_Bangou2.Text)
        strList.Append("-")
        strList.Append(Me.ied_Bangou3.Text)

        Return strList.ToString()

    End Function

    ''' <summary>
    ''' FAX番号組み立て
    ''' </summary>
    ''' <returns>FAX番号</returns>
    ''' <remarks></remarks>
    Private Function GetFaxNumber() As String
        'FAXをFAX表示へ変換
        If Me.ied_Bangou4.Text.Equals(String.Empty) Then
            ' As with the phone, an empty first box means the whole fax group is empty.
            Return String.Empty
        End If

        ' Boxes 4 to 6 are joined with hyphens into the three-part form that ShowDialog splits
        ' back into the fax boxes.
        Dim strList As New StringBuilder
        strList.Append(Me.ied_Bangou4.Text)
        strList.Append("-")
        strList.Append(Me.ied_Bangou5.Text)
        strList.Append("-")
        strList.Append(Me.ied_Bangou6.Text)

        Return strList.ToString()
    End Function

    ''' <summary>
    ''' コントロールからフォーカスが離れた時の処理（文字とデータが一致するか修正）
    ''' </summary>
    ''' <param name="sender">イベント発生Object</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Shozaichi1.Leave, ied_Shozaichi2.Leave
        ' Runs when focus leaves either address line, passing the box that lost focus to the
        ' UIDataValidator check.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元へのオブジェクト</param>
    ''' <param name="e">イベント データを含む EventArgs</param>
    ''' <remarks>初期表示処理</remarks>
    Private Sub OfficeLedgerAddressForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '照会である場合、
        If Me.tepCommInfo IsNot Nothing AndAlso Me.tepCommInfo.IsReference Then
            ' In reference mode, disabling the group blocks input, and hiding 確定 leaves cancel as
            ' the way out. As a result, btn_Kakutei_Click cannot write to the address.
            Me.grp_Address.Enabled = False
            ims_YubinNo.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.btn_Kakutei.Visible = False
        Else
            Me.grp_Address.Enabled = True
            Me.btn_Kakutei.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' キー押下処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元へのオブジェクト</param>
    ''' <param name="e">イベント データを含む KeyPressEventArgs</param>
    ''' <remarks>
    ''' ・Enterの禁止
    ''' ・半角化処理
    ''' </remarks>
    Private Sub ims_YubinNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ims_YubinNo.KeyPress
        '-----------
        'キーが押された時の処理 
        '-----------
        'Enterがおされたら終了 
        If e.KeyChar = ChrW(Keys.Return) Then
            '「ピー」という音がなるのを防ぐ 
            e.Handled = True
            Exit Sub
        End If

        ' StrConv with Narrow turns a full-width character into its half-width form, so a
        ' full-width digit typed into the zip box arrives as an ordinary digit.
        e.KeyChar = StrConv(e.KeyChar, VbStrConv.Narrow)

    End Sub

End Class
End Namespace
