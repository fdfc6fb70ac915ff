' A modal dialog for editing a UserAddress: a zip code, two address lines, and two phone numbers,
' each split across three boxes. ShowDialog keeps a reference to the caller's address and fills
' the controls from it before showing the form. The confirm button runs CheckAddressData first. On
' failure, InvalidDataException carries a message code and the control to highlight. On success,
' the values are joined back and written into that same address object. ClearAddress blanks the
' fields and drops the reference so that a reused form instance starts empty.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserLedgerAddressForm

    ''' <summary>
    ''' The object the confirm button writes into. While it is Nothing, confirming only closes the
    ''' form and saves nothing.
    ''' </summary>
    Private address As UserAddress

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByRef address As UserAddress) As DialogResult

        Me.address = address
        ' With no address the controls are not reset, so they still show whatever an earlier use
        ' left, unless ClearAddress was called.
        If (Not (address Is Nothing)) Then
            ims_YubinNo.Value = address.GetZipCode
            ied_Jusyo1.Text = address.GetAddress1
            ied_Jusyo2.Text = address.GetAddress2
            ' Example: "03-1234-5678" splits into three parts that fill the three boxes.
            ' "0312345678" or an empty string yields one part, so all three boxes are cleared
            ' instead.
            Dim telNo As String() = address.GetPhoneNumber.Split("-".ToCharArray)
            If (telNo.Length = 3) Then
                ied_Bangou1.Text = telNo(0)
                ied_Bangou2.Text = telNo(1)
                ied_Bangou3.Text = telNo(2)
            Else
                ied_Bangou1.Text = String.Empty
                ied_Bangou2.Text = String.Empty
                ied_Bangou3.Text = String.Empty
            End If
            Dim telNo2 As String() = address.GetPhoneNumber2.Split("-".ToCharArray)
            If (telNo2.Length = 3) Then
                ied_Bangou4.Text = telNo2(0)
                ied_Bangou5.Text = telNo2(1)
                ied_Bangou6.Text = telNo2(2)
            Else
                ied_Bangou4.Text = String.Empty
                ied_Bangou5.Text = String.Empty
                ied_Bangou6.Text = String.Empty
            End If
        End If

        ' The zip code box gets the focus when the dialog opens.
        Me.ActiveControl = ims_YubinNo

        Return MyBase.ShowDialog(owner)

    End Function

    Public Sub ClearAddress()

        ims_YubinNo.Value = String.Empty
        ied_Jusyo1.Text = String.Empty
        ied_Jusyo2.Text = String.Empty
        ied_Bangou1.Text = String.Empty
        ied_Bangou2.Text = String.Empty
        ied_Bangou3.Text = String.Empty
        ied_Bangou4.Text = String.Empty
        ied_Bangou5.Text = String.Empty
        ied_Bangou6.Text = String.Empty
        address = Nothing
        SetAllBackgroundColor(Color.White)

    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Cancel.Click

        ' Pink error highlighting is reset so that the next showing starts white.
        SetAllBackgroundColor(Color.White)
        Close()

    End Sub

    Private Sub btn_Kakutei_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Kakutei.Click

        Try
            ' This throws before any setter runs, so a failed check never leaves the address
            ' partly updated.
            CheckAddressData()
            If (address IsNot Nothing) Then
                address.SetZipCode(ims_YubinNo.Value)
                address.SetAddress1(ied_Jusyo1.Text)
                address.SetAddress2(ied_Jusyo2.Text)
                address.SetPhoneNumber(GetPhoneNumber())
                address.SetPhoneNumber2(GetPhoneNumber2())
            End If
            Me.Close()
        Catch ex As InvalidDataException
            ' The dialog stays open; the message for the code is shown and focus moves to the
            ' offending control.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If (ex.GetControl IsNot Nothing) Then
                ex.GetControl.Focus()
            End If
        End Try

    End Sub

    Private Sub SetAllBackgroundColor(ByVal color As Color)
        ims_YubinNo.BackColor = color
        ied_Jusyo1.BackColor = color
        ied_Jusyo2.BackColor = color
        ied_Bangou1.BackColor = color
        ied_Bangou2.BackColor = color
        ied_Bangou3.BackColor = color
        ied_Bangou4.BackColor = color
        ied_Bangou5.BackColor = color
        ied_Bangou6.BackColor = color

    End Sub


    Private Sub CheckAddressData()

        SetAllBackgroundColor(Color.White)

        'エラーチェック
        '郵便番号半角数字7桁
        Dim zipCode As String = ims_YubinNo.Value
        ' An empty zip code is accepted. Otherwise only the length is checked: "123456" fails with
        ' W008, while any 7 characters pass.
        If (Not zipCode.Length = 0) AndAlso (Not zipCode.Length = 7) Then
            ims_YubinNo.BackColor = Color.Pink
            Throw New InvalidDataException("W008", ims_YubinNo)
        Else
            ims_YubinNo.BackColor = Color.White
        End If
        Dim bangou1 As String = ied_Bangou1.Text
        Dim bangou2 As String = ied_Bangou2.Text
        Dim bangou3 As String = ied_Bangou3.Text
        ' And binds tighter than OrElse, so this is four cases: first box empty while the second
        ' or third is filled, or first box filled while the second or third is empty. For example,
        ' "03","","5678" fails with W009, and three empty boxes pass.
        If (((bangou1.Equals(String.Empty)) And (Not bangou2.Equals(String.Empty))) OrElse (bangou1.Equals(String.Empty)) And (Not bangou3.Equals(String.Empty))) OrElse ((Not bangou1.Equals(String.Empty)) And (bangou2.Equals(String.Empty))) OrElse (Not bangou1.Equals(String.Empty)) And (bangou3.Equals(String.Empty)) Then
            ied_Bangou1.BackColor = Color.Pink
            ied_Bangou2.BackColor = Color.Pink
            ied_Bangou3.BackColor = Color.Pink
            Throw New InvalidDataException("W009", ied_Bangou1)
        End If

        Dim bangou4 As String = ied_Bangou4.Text
        Dim bangou5 As String = ied_Bangou5.Text
        Dim bangou6 As String = ied_Bangou6.Text
        ' The same all-or-nothing rule for the second phone number, reported as W010.
        If (((bangou4.Equals(String.Empty)) And (Not bangou5.Equals(String.Empty))) OrElse (bangou4.Equals(String.Empty)) And (Not bangou6.Equals(String.Empty))) OrElse ((Not bangou4.Equals(String.Empty)) And (bangou5.Equals(String.Empty))) OrElse (Not bangou4.Equals(String.Empty)) And (bangou6.Equals(String.Empty)) Then
            ied_Bangou4.BackColor = Color.Pink
            ied_Bangou5.BackColor = Color.Pink
            ied_Bangou6.BackColor = Color.Pink
            Throw New InvalidDataException("W010", ied_Bangou4)
        End If

    End Sub

    Private Function GetPhoneNumber() As String
        ' An empty first box means no number. The join uses hyphens, so ShowDialog's split
        ' restores the three parts, e.g. "03","1234","5678" becomes "03-1234-5678".
        If (ied_Bangou1.Text.Equals(String.Empty)) Then
            Return String.Empty
        Else
            Dim buf As StringBuilder = New StringBuilder
            buf.Append(ied_Bangou1.Text)
            buf.Append("-")
            buf.Append(ied_Bangou2.Text)
            buf.Append("-")
            buf.Append(ied_Bangou3.Text)
            Return buf.ToString
        End If


    End Function

    Private Function GetPhoneNumber2() As String
        ' Same joining as GetPhoneNumber, applied to the second set of boxes.
        If (ied_Bangou4.Text.Equals(String.Empty)) Then
            Return String.Empty
        Else
            Dim buf As StringBuilder = New StringBuilder
            buf.Append(ied_Bangou4.Text)
            buf.Append("-")
            buf.Append(ied_Bangou5.Text)
            buf.Append("-")
            buf.Append(ied_Bangou6.Text)
            Return buf.ToString
        End If


    End Function

    ''' <summary>
    ''' Runs when either address line loses focus and passes that control to UIDataValidator's
    ''' character check.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Jusyo1.Leave, ied_Jusyo2.Leave
        UIDataValidator.CheckUnicodeCharacterInclude(sender)

    End Sub

End Class
End Namespace
