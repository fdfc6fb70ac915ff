' Lets the user edit, or only view, an address object the caller passes in by reference, with a
' postal code, two address lines and two phone numbers. The ShowDialog overload stores the object
' and a view-only flag before the form opens, and Load then copies the values into the boxes,
' splitting each hyphenated phone number across three boxes. The confirm button validates the
' boxes, writes them back into the same object and closes the form. In view-only mode the confirm
' button is hidden and every control except cancel is disabled.
Namespace UI.Ledger
Public Class UserLedgerAddressForm

    ''' <summary>
    ''' The object being edited. Load reads from it and confirm writes into it, so the caller sees
    ''' changes through this same instance. ClearAddress sets it to Nothing.
    ''' </summary>
    Private address As Business.Ledger.MUser.TO.UserAddress
    ''' <summary>
    ''' When True the form is view-only: Load hides confirm and disables controls, and
    ''' SetAllBackgroundColor keeps the postal-code box at a fixed color.
    ''' </summary>
    Private strIsRef As Boolean

    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByRef address As Business.Ledger.MUser.TO.UserAddress, ByVal strIsRef As Boolean) _
    As System.Windows.Forms.DialogResult


        ' Both fields must be set before MyBase.ShowDialog, because that call raises Load, which
        ' reads them.
        Me.address = address
        Me.strIsRef = strIsRef

        Return MyBase.ShowDialog(owner)

    End Function


    Public Sub ClearAddress()

        ims_YubinNo.Text = String.Empty
        ied_Jusyo1.Text = String.Empty
        ied_Jusyo2.Text = String.Empty
        ied_Bangou1.Text = String.Empty
        ied_Bangou2.Text = String.Empty
        ied_Bangou3.Text = String.Empty
        ied_Bangou4.Text = String.Empty
        ied_Bangou5.Text = String.Empty
        ied_Bangou6.Text = String.Empty

        ' Dropping the reference means a later Load leaves the boxes as they were.
        Me.address = Nothing

        Call Me.SetAllBackgroundColor(Color.White)

    End Sub

    ''' <summary>
    ''' キャンセルボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        ' Nothing is written back on cancel, so the address object keeps the values it had when
        ' the form opened.
        Call Me.SetAllBackgroundColor(Color.White)

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' 確定ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        Try

            ' Validation throws on the first failing group, so the setters below run only when
            ' every check passes and the object is never partly updated.
            Me.CheckAddressData()


            ' Hyphens are removed before storing, so "123-4567" is saved as "1234567".
            Me.address.SetZipCode(ims_YubinNo.Text.Replace("-", ""))
            Me.address.SetAddress1(ied_Jusyo1.Text)
            Me.address.SetAddress2(ied_Jusyo2.Text)
            Me.address.SetPhoneNumber(Me.GetPhoneNumber())
            Me.address.SetPhoneNumber2(Me.GetPhoneNumber2())


            Me.Close()


        Catch ex As InvalidDataException

            ' The exception carries both the message code to show and the control to return focus
            ' to.
            MessageBoxViewer.ShowDialog(ex.GetCode())

            If (ex.GetControl() IsNot Nothing) Then
                ex.GetControl.Focus()
            End If

        End Try

    End Sub


    Private Sub SetAllBackgroundColor(ByVal color As System.Drawing.Color)

        ' In view-only mode the postal-code box ignores the argument and keeps the same fixed
        ' color that Load gives it.
        If (Not Me.strIsRef) Then
            Me.ims_YubinNo.BackColor = color
        Else
            Me.ims_YubinNo.BackColor = Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        End If

        Me.ied_Jusyo1.BackColor = color
        Me.ied_Jusyo2.BackColor = color
        Me.ied_Bangou1.BackColor = color
        Me.ied_Bangou2.BackColor = color
        Me.ied_Bangou3.BackColor = color
        Me.ied_Bangou4.BackColor = color
        Me.ied_Bangou5.BackColor = color
        Me.ied_Bangou6.BackColor = color

    End Sub

    ''' <summary>
    ''' 住所データのチェック(住所入力用)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckAddressData()

        ' Clears pink marks left by an earlier failed attempt before checking again.
        Call Me.SetAllBackgroundColor(Color.White)

        '郵便番号
        Dim buf As String
        ' Blank or exactly seven characters is accepted. For example, " 123-4567" becomes
        ' "1234567", which passes, while "12345" fails.
        buf = ims_YubinNo.Text.Replace("-", "").Trim()
        If Not (buf.Length = 0 Or buf.Length = 7) Then
            ims_YubinNo.BackColor = Color.Pink
            Throw New InvalidDataException("WKW008", Me.ims_YubinNo)
        End If
        ims_YubinNo.BackColor = Color.White

        '電話番号1
        Dim tel1 As String
        Dim tel2 As String
        Dim tel3 As String
        tel1 = ied_Bangou1.Text
        tel2 = ied_Bangou2.Text
        tel3 = ied_Bangou3.Text

        ' All or none: if any of the three boxes has text, all three must. "03", "", "" fails.
        ' Spaces count as text because nothing here is trimmed.
        If (tel1.Equals(String.Empty) = False _
            OrElse tel2.Equals(String.Empty) = False _
                OrElse tel3.Equals(String.Empty) = False) Then

            If (tel1.Equals(String.Empty) _
                OrElse tel2.Equals(String.Empty) _
                    OrElse tel3.Equals(String.Empty)) Then
                ied_Bangou1.BackColor = Color.Pink
                ied_Bangou2.BackColor = Color.Pink
                ied_Bangou3.BackColor = Color.Pink
                Throw New InvalidDataException("WKW009", Me.ied_Bangou1)
            End If

        End If

        '電話番号2
        Dim tel4 As String
        Dim tel5 As String
        Dim tel6 As String
        tel4 = ied_Bangou4.Text
        tel5 = ied_Bangou5.Text
        tel6 = ied_Bangou6.Text

        ' Same all-or-none rule for the second phone number, with its own message code and focus
        ' target.
        If (tel4.Equals(String.Empty) = False _
            OrElse tel5.Equals(String.Empty) = False _
                OrElse tel6.Equals(String.Empty) = False) Then

            If (tel4.Equals(String.Empty) _
                OrElse tel5.Equals(String.Empty) _
                    OrElse tel6.Equals(String.Empty)) Then
                ied_Bangou4.BackColor = Color.Pink
                ied_Bangou5.BackColor = Color.Pink
                ied_Bangou6.BackColor = Color.Pink
                Throw New InvalidDataException("WKW010", Me.ied_Bangou4)
            End If

        End If

    End Sub

    ''' <summary>
    ''' 電話番号の連結
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetPhoneNumber() As String

        ' Testing only the first box is enough because CheckAddressData has already ensured that
        ' the three boxes are all empty or all filled. For example, "03", "1234" and "5678" give
        ' "03-1234-5678".
        If (Me.ied_Bangou1.Text.Equals(String.Empty) = True) Then
            Return String.Empty
        End If

        Dim telText As System.Text.StringBuilder = New System.Text.StringBuilder

        telText.Append(ied_Bangou1.Text)
        telText.Append("-")
        telText.Append(ied_Bangou2.Text)
        telText.Append("-")
        telText.Append(ied_Bangou3.Text)

        Return telText.ToString

    End Function

    Private Function GetPhoneNumber2() As String

        ' Same joining as GetPhoneNumber for the second group of boxes.
        If (Me.ied_Bangou4.Text.Equals(String.Empty) = True) Then
            Return String.Empty
        End If

        Dim telText As System.Text.StringBuilder = New System.Text.StringBuilder

        telText.Append(ied_Bangou4.Text)
        telText.Append("-")
        telText.Append(ied_Bangou5.Text)
        telText.Append("-")
        telText.Append(ied_Bangou6.Text)

        Return telText.ToString

    End Function


    ''' <summary>
    ''' フォーカス消失(JISの範囲)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        'JIS第一水準・第二水準であることをチェックする
        'チェックOK⇒文字列を戻す
        'チェックNG⇒テキストボックスを空白にする
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UserLedgerAddressForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With no address object the boxes keep whatever text they already hold.
        If (Not Me.address Is Nothing) Then

            Me.ims_YubinNo.Text = Me.address.GetZipCode
            Me.ied_Jusyo1.Text = Me.address.GetAddress1
            Me.ied_Jusyo2.Text = Me.address.GetAddress2


            ' "03-1234-5678" splits into three parts and fills the boxes. An empty value gives one
            ' part, and any count other than three leaves all three boxes blank.
            Dim tel1() As String = Me.address.GetPhoneNumber.Split("-".ToCharArray)

            If (tel1.Length = 3) Then
                Me.ied_Bangou1.Text = tel1(0)
                Me.ied_Bangou2.Text = tel1(1)
                Me.ied_Bangou3.Text = tel1(2)
            Else
                Me.ied_Bangou1.Text = String.Empty
                Me.ied_Bangou2.Text = String.Empty
                Me.ied_Bangou3.Text = String.Empty
            End If

            ' Same three-part rule for the second phone number.
            Dim tel2() As String = Me.address.GetPhoneNumber2.Split("-".ToCharArray)

            If (tel2.Length = 3) Then
                Me.ied_Bangou4.Text = tel2(0)
                Me.ied_Bangou5.Text = tel2(1)
                Me.ied_Bangou6.Text = tel2(2)
            Else
                Me.ied_Bangou4.Text = String.Empty
                Me.ied_Bangou5.Text = String.Empty
                Me.ied_Bangou6.Text = String.Empty
            End If

        End If

        If (Me.strIsRef) Then
            Me.btn_Kakutei.Visible = False


            ' Only direct children of the form are visited. Controls are matched to cancel by
            ' Name, so cancel stays usable.
            For Each ct As Control In Me.Controls

                If (ct.Name <> Me.btn_Cancel.Name) Then
                    ct.Enabled = False
                End If

            Next

            ' Same color that SetAllBackgroundColor uses in view-only mode, applied here because
            ' the loop above does not set colors.
            ims_YubinNo.BackColor = Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))

        Else

            Me.btn_Kakutei.Visible = True

        End If

        ' Focus starts on the postal-code box in both modes.
        Me.ActiveControl = ims_YubinNo

    End Sub

    ''' <summary>
    ''' 郵便番号キー入力(Enter押下のときのイベントキャンセル)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ims_YubinNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ims_YubinNo.KeyPress
        ' Enter is swallowed so the box never receives it. Every other key is converted with
        ' StrConv vbNarrow, so wide characters typed here become their narrow forms.
        If (e.KeyChar = ControlChars.Cr) Then
            e.Handled = True
        Else
            e.KeyChar = CChar(StrConv(CStr(e.KeyChar), vbNarrow))
        End If
    End Sub
End Class
End Namespace
