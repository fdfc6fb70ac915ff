' Provides a modal dialog for editing an office address: a postal code, two address lines, and
' phone and fax numbers each entered in three parts. ShowDialog copies the passed object into the
' controls and keeps it in a field. The confirm button first runs CheckAddressData, which throws
' InvalidDataException on bad input. If the check passes, it writes the values back through the
' object's setters, with GetPhoneNumber and GetFaxNumber joining the parts with hyphens. Because
' the confirm handler writes into that field, ShowDialog must run before confirm can succeed.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class OfficeLedgerAddressForm
    ''' <summary>
    ''' The object being edited. ShowDialog sets it, the confirm handler writes into it, and
    ''' ClearAddress sets it back to Nothing.
    ''' </summary>
    Private address As OfficeAddress


    Public Sub New()
        InitializeComponent()
    End Sub


    '------------------------------------------------------------------------------
    '   ShowDialog
    '       ダイアログ表示
    '------------------------------------------------------------------------------
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, _
                                         ByRef address As OfficeAddress) As DialogResult

        ' The confirm button writes into this same object through its setters, so the caller sees
        ' the edits without reassigning the ByRef argument (unless no address is given, below).
        Me.address = address

        If address IsNot Nothing Then

            '--- 画面に事業所情報を設定 
            ims_YubinNo.Value = address.GetZipCode()
            ied_Shozaichi1.Text = address.GetAddress1()
            ied_Shozaichi2.Text = address.GetAddress2()

            '--- 電話番号をIEDに設定
            Dim myBangou() As String = address.GetPhoneNumber.Split("-".ToCharArray)
            ' A stored number splits into exactly three parts only when it has two hyphens. For
            ' example, "03-1234-5678" fills the three boxes, while "0312345678" (one part) or an
            ' empty string (one empty part) leaves all three blank.
            If myBangou.Length = 3 Then
                ied_Bangou1.Text = myBangou(0)
                ied_Bangou2.Text = myBangou(1)
                ied_Bangou3.Text = myBangou(2)
            Else
                ied_Bangou1.Text = String.Empty
                ied_Bangou2.Text = String.Empty
                ied_Bangou3.Text = String.Empty
            End If

            '--- FAX番号をIEDに設定
            Dim myFaxBangou() As String = address.GetFaxNumber.Split("-".ToCharArray)
            If myFaxBangou.Length = 3 Then
                ied_Bangou4.Text = myFaxBangou(0)
                ied_Bangou5.Text = myFaxBangou(1)
                ied_Bangou6.Text = myFaxBangou(2)
            Else
                ied_Bangou4.Text = String.Empty
                ied_Bangou5.Text = String.Empty
                ied_Bangou6.Text = String.Empty
            End If

        Else
            ' No address given: a new one for the confirm button to fill goes back through the
            ' ByRef argument.
            address = New OfficeAddress()
            Me.address = address
        End If

        '--- フォーカス設定
        Me.ActiveControl = ims_YubinNo

        ' Calls the base Form.ShowDialog(IWin32Window) overload rather than this one, because the
        ' argument lists differ. Its result is passed straight back to the caller.
        Return Me.ShowDialog(owner)

    End Function


    '------------------------------------------------------------------------------
    '   ClearAddress
    '       住所をクリア
    '------------------------------------------------------------------------------
    Public Sub ClearAddress()
        ' Empties every input and drops the reference to the edited object, so values from an
        ' earlier address don't linger.
        ims_YubinNo.Value = String.Empty
        ied_Shozaichi1.Text = String.Empty
        ied_Shozaichi2.Text = String.Empty
        ied_Bangou1.Text = String.Empty
        ied_Bangou2.Text = String.Empty
        ied_Bangou3.Text = String.Empty
        ied_Bangou4.Text = String.Empty
        ied_Bangou5.Text = String.Empty
        ied_Bangou6.Text = String.Empty
        address = Nothing
        SetAllBackgroundColor(Color.White)
    End Sub


    '------------------------------------------------------------------------------
    '   btn_Cancel_Click
    '       キャンセルボタンクリック
    '------------------------------------------------------------------------------
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btn_Cancel.Click

        ' Clears any pink error highlighting before closing. Closing a modal form without setting
        ' DialogResult makes ShowDialog return Cancel, and the object is not written.
        SetAllBackgroundColor(Color.White)
        Me.Close()

    End Sub


    '------------------------------------------------------------------------------
    '   btn_Kakutei_Click
    '       確定ボタンクリック
    '------------------------------------------------------------------------------
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles btn_Kakutei.Click
        Try

            ' Runs before any setter, so a validation failure leaves the edited object exactly as
            ' it was.
            CheckAddressData()

            '--- 事業所情報を読込
            address.SetZipCode(ims_YubinNo.Value)
            address.SetAddress1(ied_Shozaichi1.Text)
            address.SetAddress2(ied_Shozaichi2.Text)
            address.SetPhoneNumber(GetPhoneNumber())
            address.SetFaxNumber(GetFaxNumber())

            ' Setting DialogResult on a modal form already ends the dialog with OK; the Close that
            ' follows does not change that result.
            Me.DialogResult = DialogResult.OK

            Me.Close()


        Catch ex As InvalidDataException
            ' Shows the message for the warning code the check raised (W008, W009 or W010) and
            ' moves focus to the control it named, so the user lands on the bad field.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If

        Catch ex As Exception
            ' Any other error is reported and the dialog stays open. Setters that ran before the
            ' error have already changed the object.
            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub


    '------------------------------------------------------------------------------
    '   SetAllBackgroundColor()
    '       全項目に背景色を設定
    '------------------------------------------------------------------------------
    Private Sub SetAllBackgroundColor(ByVal color As Color)
        ' Used with White to remove the Pink highlighting that CheckAddressData applies to invalid
        ' fields.
        ims_YubinNo.BackColor = color
        ied_Shozaichi1.BackColor = color
        ied_Shozaichi2.BackColor = color

        ied_Bangou1.BackColor = color
        ied_Bangou2.BackColor = color
        ied_Bangou3.BackColor = color

        ied_Bangou4.BackColor = color
        ied_Bangou5.BackColor = color
        ied_Bangou6.BackColor = color
    End Sub


    '------------------------------------------------------------------------------
    '   CheckAddressData()
    '       住所データのチェック
    '------------------------------------------------------------------------------
    Private Sub CheckAddressData()

        ' Resets every field first so a highlight left by an earlier failed attempt disappears.
        ' The checks stop at the first failure, so only one group is pink at a time.
        SetAllBackgroundColor(Color.White)


        '--- ゆうびんNoチェック
        Dim yubinNo As String = ims_YubinNo.Value
        ' The postal code may be empty or exactly 7 characters. For example, "123456" turns pink
        ' and raises W008.
        If yubinNo.Length <> 0 AndAlso yubinNo.Length <> 7 Then
            ims_YubinNo.BackColor = Color.Pink
            Throw New InvalidDataException("W008", ims_YubinNo)
        Else
            ims_YubinNo.BackColor = Color.White
        End If


        '--- 電話番号チェック
        Dim bango1 As String = ied_Bangou1.Text
        Dim bango2 As String = ied_Bangou2.Text
        Dim bango3 As String = ied_Bangou3.Text

        ' The three phone parts must be all empty or all filled. For example, "03", "", "5678"
        ' fails and raises W009, while three empty boxes pass as "no phone number". This rule is
        ' why GetPhoneNumber only needs to test the first part.
        If (bango1.Equals(String.Empty) AndAlso _
            (Not bango2.Equals(String.Empty) OrElse Not bango3.Equals(String.Empty))) OrElse (Not bango1.Equals(String.Empty) AndAlso _
           ((bango2.Equals(String.Empty)) OrElse bango3.Equals(String.Empty))) Then

            ied_Bangou1.BackColor = Color.Pink
            ied_Bangou2.BackColor = Color.Pink
            ied_Bangou3.BackColor = Color.Pink
            Throw New InvalidDataException("W009", ied_Bangou1)
        End If
        ' Reached only when the phone parts are consistent, so any earlier pink on them is
        ' removed.
        ied_Bangou1.BackColor = Color.White
        ied_Bangou2.BackColor = Color.White
        ied_Bangou3.BackColor = Color.White

        '--- FAX番号チェック
        Dim bango4 As String = ied_Bangou4.Text
        Dim bango5 As String = ied_Bangou5.Text
        Dim bango6 As String = ied_Bangou6.Text

        ' Applies the same all-or-none rule to the three fax parts and raises W010 on a mix of
        ' empty and filled boxes.
        If (bango4.Equals(String.Empty) AndAlso _
            (Not bango5.Equals(String.Empty) OrElse Not bango6.Equals(String.Empty))) OrElse (Not bango4.Equals(String.Empty) AndAlso _
           ((bango5.Equals(String.Empty)) OrElse bango6.Equals(String.Empty))) Then

            ied_Bangou4.BackColor = Color.Pink
            ied_Bangou5.BackColor = Color.Pink
            ied_Bangou6.BackColor = Color.Pink
            Throw New InvalidDataException("W010", ied_Bangou4)
        End If
        ied_Bangou4.BackColor = Color.White
        ied_Bangou5.BackColor = Color.White
        ied_Bangou6.BackColor = Color.White

    End Sub


    '------------------------------------------------------------------------------
    '   GetPhoneNumber()
    '       電話番号の取得
    '------------------------------------------------------------------------------
    Private Function GetPhoneNumber() As String
        ' Validation has already ensured that an empty first part means all three parts are empty,
        ' so an empty string stands for "no number". Otherwise, "03", "1234", "5678" becomes
        ' "03-1234-5678", which ShowDialog's split turns back into three parts.
        If ied_Bangou1.Text.Equals(String.Empty) Then
            Return String.Empty
        End If

        Dim sb As New System.Text.StringBuilder
        sb.Append(ied_Bangou1.Text)
        sb.Append("-")
        sb.Append(ied_Bangou2.Text)
        sb.Append("-")
        sb.Append(ied_Bangou3.Text)
        Return sb.ToString
    End Function


    '------------------------------------------------------------------------------
    '   GetFaxNumber()
    '       FAX番号の取得
    '------------------------------------------------------------------------------
    Private Function GetFaxNumber() As String
        ' Mirrors GetPhoneNumber for the fax boxes and relies on the same all-or-none check in
        ' CheckAddressData.
        If ied_Bangou4.Text.Equals(String.Empty) Then
            Return String.Empty
        End If

        Dim sb As New System.Text.StringBuilder
        sb.Append(ied_Bangou4.Text)
        sb.Append("-")
        sb.Append(ied_Bangou5.Text)
        sb.Append("-")
        sb.Append(ied_Bangou6.Text)
        Return sb.ToString
    End Function


    '------------------------------------------------------------------------------
    '   ied_Leave
    '       未対応文字チェック
    '------------------------------------------------------------------------------
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles ied_Shozaichi1.Leave, ied_Shozaichi2.Leave

        ' Runs whenever focus leaves either address box and passes that box itself as the control
        ' to check.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)

    End Sub

End Class
End Namespace
