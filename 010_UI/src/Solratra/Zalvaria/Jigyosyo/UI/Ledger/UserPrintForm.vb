' A modal print dialog for the user ledger. ShowDialog loads one user by insured and insurance
' number, fills the labels, defaults the target month to the current month, and then shows the
' form. The print button validates the month and then picks one of three paths from the radio
' buttons and checkbox: a list report, individual reports for the users the controller returns for
' that month, or a preview for the single loaded user. The CheckedChanged handlers keep the
' checkbox and the sort group in matching enabled states. ArraySubstitution orders the lists
' either by furigana or by insured and insurance numbers.
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.LedgerInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.DopaInfo.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.DopaUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserPrintForm

    ''' <summary>
    ''' Set by ShowDialog and read only by PreviewIndividual, so ShowDialog must run before any
    ''' print.
    ''' </summary>
    Private currentUser As User = Nothing

    '----------------------------------------------------------
    '　起動
    '----------------------------------------------------------
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal insuredNo As String, ByVal insuranceNo As String) As DialogResult

        Me.idt_TaisyoNengetu.BackColor = Color.White


        ' 対象者lock
        Me.chk_KojinHyoAllInsatu.Enabled = False

        Dim userController As New UserLedgerController()
        Me.currentUser = userController.GetUser(insuredNo, insuranceNo)

        Me.lbl_Name.Text = Me.currentUser.GetName
        Me.lbl_HiHokensyaNo.Text = insuredNo
        ' Drops the first two characters, so an insuranceNo shorter than two characters raises an
        ' exception here.
        Me.lbl_SyokisaiHokensyaNo.Text = insuranceNo.Substring(2)

        ' 処理年月
        Me.idt_TaisyoNengetu.Text = DateUtil.ToJapaneseMonth(System.DateTime.Now())
        Return MyBase.ShowDialog(owner)

    End Function

    '----------------------------------------------------------
    '　戻る
    '----------------------------------------------------------
    Private Sub btn_Return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Return.Click
        ' Resets the report type to the list before closing, so the next showing starts from the
        ' list state.
        rdo_IchiranHyoInsatu.Checked = True
        rdo_IchiranHyoInsatu.Focus()

        Me.Close()
    End Sub

    '----------------------------------------------------------
    '　印刷
    '----------------------------------------------------------
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        Try
            ' Validate
            UIDataValidator.CheckRequire(Me.idt_TaisyoNengetu)
            ' Each check throws InvalidDataException on failure, which the Catch below turns into
            ' a message; the month may not precede the given start value.
            UIDataValidator.CheckStartRange(Me.idt_TaisyoNengetu, "20000401")

            Dim strTaisyoNengetu As String
            strTaisyoNengetu = Me.idt_TaisyoNengetu.Text

            ' The list radio wins; otherwise the checkbox decides between every user and the
            ' single loaded user.
            If (Me.rdo_IchiranHyoInsatu.Checked = True) Then
                PreviewUserList()
            Else
                If (Me.chk_KojinHyoAllInsatu.Checked) Then
                    PrintAllIndividual()
                Else
                    PreviewIndividual()
                End If
            End If

        Catch invalidEx As InvalidDataException
            ' The message is looked up by the exception's code, and focus moves to the failing
            ' control only when one is attached.
            MessageBoxViewer.ShowDialog(invalidEx.GetCode())
            If (Not invalidEx.GetControl() Is Nothing) Then
                invalidEx.GetControl().Focus()
            End If
        End Try

    End Sub

    '----------------------------------------------------------
    '　個人票印刷
    '----------------------------------------------------------
    Private Sub rdo_KojinHyoInsatu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_KojinHyoInsatu.CheckedChanged
        If (rdo_KojinHyoInsatu.Checked) Then
            chk_KojinHyoAllInsatu.Enabled = True
            ' For individual reports, sorting applies only when all users are printed, so the
            ' group stays off until the checkbox is ticked.
            grp_NarabeKae.Enabled = False
        Else
            ' Unticking before disabling keeps the all-users mode from staying active while the
            ' checkbox can't be changed.
            chk_KojinHyoAllInsatu.Checked = False

            chk_KojinHyoAllInsatu.Enabled = False
            grp_NarabeKae.Enabled = True
            rdo_Kana.Checked = True
        End If
    End Sub

    '----------------------------------------------------------
    '　全ての利用者
    '----------------------------------------------------------
    Private Sub chk_KojinHyoAllInsatu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_KojinHyoAllInsatu.CheckedChanged
        If (chk_KojinHyoAllInsatu.Checked) Then
            ' Printing every user needs an order, so sorting is re-enabled and reset to furigana.
            grp_NarabeKae.Enabled = True
            rdo_Kana.Checked = True
        Else
            grp_NarabeKae.Enabled = False
        End If
    End Sub

    '----------------------------------------------------------
    '　並べ替え
    '----------------------------------------------------------
    Private Function ArraySubstitution(ByVal users As IList, _
                                       ByVal blArraySubstitution As Boolean) As IList

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim sortedList As New SortedList
        Dim user As User
        Dim key As String = String.Empty


        For i = j To users.Count - 1
            key = String.Empty

            user = users(i)

            'フリガナ
            If (blArraySubstitution) Then
                ' Appending the index keeps keys unique, since SortedList.Add throws on a
                ' duplicate key. For example, two users with furigana "ABC" at indexes 3 and 7 get
                ' the keys "ABC3" and "ABC7".
                key = user.GetHurigana & i
                'Else 被保険者番号
            Else
                ' No index is appended here, so two users with the same insured and insurance
                ' number pair would make Add throw.
                key = user.GetInsuredNo & user.GetInsuranceNo

            End If

            sortedList.Add(key, user)

        Next

        ' GetValueList yields the users in ascending key order.
        Return sortedList.GetValueList

    End Function


    Private Sub PreviewUserList()
        Dim printer As New Solratra.Zalvaria.Jigyosyo.Print.UsersReportPrint()

        ' The controller is queried with the converted Gregorian month, while the printer receives
        ' the displayed text unchanged.
        Dim dominicalMonth As String = DateUtil.ToDominicalMonth(Me.idt_TaisyoNengetu.Text)
        Dim userController As New Solratra.Zalvaria.Jigyosyo.Controller.Ledger.UserLedgerController()
        Dim users As IList = Me.ArraySubstitution(userController.GetPrintCompleteUsers(dominicalMonth), Me.rdo_Kana.Checked)
        printer.Print(Me.idt_TaisyoNengetu.Text, users)    '処理年月(表示用)

    End Sub
    '----------------------------------------------------------
    '　全ての利用者
    '----------------------------------------------------------
    Private Sub PrintAllIndividual()
        Dim printer As New Solratra.Zalvaria.Jigyosyo.Print.UserReportPrint(Me)

        Dim userController As New Solratra.Zalvaria.Jigyosyo.Controller.Ledger.UserLedgerController()
        Dim users As IList = userController.GetUsers()

        Dim dominicalMonth As String = DateUtil.ToDominicalMonth(Me.idt_TaisyoNengetu.Text)
        users = Me.ArraySubstitution(userController.GetPrintCompleteUsers(dominicalMonth), Me.rdo_Kana.Checked)
        printer.ReportPrint(Me.idt_TaisyoNengetu.Text, users)  '処理年月(表示用)

    End Sub
    '----------------------------------------------------------
    '　利用者
    '----------------------------------------------------------
    Private Sub PreviewIndividual()

        ' Only the user loaded in ShowDialog is previewed, wrapped in a one-element list.
        Dim printer As New Solratra.Zalvaria.Jigyosyo.Print.UserReportPrint()
        Dim users As IList = New ArrayList()

        users.Add(Me.currentUser)
        printer.Print(Me.idt_TaisyoNengetu.Text, users)    '処理年月(表示用)

    End Sub

End Class
End Namespace
