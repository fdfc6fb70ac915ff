' Runs a modal print dialog for one office, offering three reports: all offices, this office's
' services for a chosen month, or its care managers. ShowDialog loads the office by number, shows
' its number and name, and fills in the current month before the form opens. The print button
' picks a report from the checked radio button. The month field is enabled while the service
' option is checked. currentOffice is set in ShowDialog and read by the service and care-manager
' reports, so the form must be opened through this overload.
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Print
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class OfficePrintForm

    Private currentOffice As Office

    ' <summary>コンストラクタ</summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal jigyosyoNo As String) As DialogResult
        ' Clears any pink highlight left by an earlier empty month, and matches the month field's
        ' enabled state to the radio buttons on each opening.
        idt_TaisyoNengetu.BackColor = Color.White
        idt_TaisyoNengetu.Enabled = rdo_JigyosyoServiceDaityo.Checked

        Dim controller As OfficeLedgerController = New OfficeLedgerController
        currentOffice = controller.GetOffice(jigyosyoNo)
        lbl_JigyosyoNo.Text = currentOffice.GetOfficeNo()
        lbl_JigyosyoName.Text = currentOffice.GetOfficeName()
        idt_TaisyoNengetu.Text = DateUtil.ToJapaneseMonth(DateTime.Now)
        Return MyBase.ShowDialog(owner)
    End Function


    ' 戻る
    Private Sub btn_Return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Return.Click
        rdo_JigyosyoDaityo.Focus()
        Me.Close()
    End Sub

    ' 印刷
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        If (rdo_JigyosyoDaityo.Checked) Then
            PreviewOffice()
        ElseIf (rdo_JigyosyoServiceDaityo.Checked) Then
            Try
                ' A blank month raises InvalidDataException, whose code is shown and whose control
                ' gets focus, so no preview runs.
                UIDataValidator.CheckRequire(idt_TaisyoNengetu)
                PreviewOfficeService()
            Catch ide As InvalidDataException
                MessageBoxViewer.ShowDialog(ide.GetCode())
                If (Not ide.GetControl() Is Nothing) Then
                    ide.GetControl().Focus()
                End If
            End Try
        Else
            ' Whenever neither of the first two options is checked, the care-manager report is
            ' chosen.
            PreviewCareManager()
        End If

    End Sub

    Private Sub rdo_JigyosyoServiceDaityo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_JigyosyoServiceDaityo.CheckedChanged
        If (rdo_JigyosyoServiceDaityo.Checked) Then
            idt_TaisyoNengetu.Enabled = True
        Else
            idt_TaisyoNengetu.Enabled = False
        End If
    End Sub

    Private Sub PreviewOffice()
        Dim reportPrint As OfficeReportPrint = New OfficeReportPrint
        Dim controller As OfficeLedgerController = New OfficeLedgerController
        ' Prints every office from the controller, not only the loaded one.
        reportPrint.Print(controller.GetOffices())
    End Sub

    Private Sub PreviewOfficeService()
        ' Converts the Japanese-era month text to Gregorian form for the query.
        Dim taisyoNendo As String = DateUtil.ToDominicalMonth(idt_TaisyoNengetu.Text)
        Dim officeServices As IList = currentOffice.GetOfficeServices(taisyoNendo)
        ' With no services for that month, message N030 is shown, the field turns pink and regains
        ' focus, and nothing prints.
        If (officeServices.Count = 0) Then
            MessageBoxViewer.ShowDialog("N030")
            idt_TaisyoNengetu.BackColor = Color.Pink
            idt_TaisyoNengetu.Focus()
            Return
        End If

        Dim officeServiceReportPrint As OfficeServiceReportPrint = New OfficeServiceReportPrint
        officeServiceReportPrint.Print(idt_TaisyoNengetu.Text, officeServices, currentOffice)
    End Sub

    Private Sub PreviewCareManager()
        Dim careManagers As IList = currentOffice.GetCareManagers()
        ' With no care managers, message N089 is shown and nothing prints.
        If (careManagers.Count = 0) Then
            MessageBoxViewer.ShowDialog("N089")
            Return
        End If
        Dim reportPrint As CareManagerReportPrint = New CareManagerReportPrint()
        reportPrint.Print(careManagers, lbl_JigyosyoNo.Text)
    End Sub

End Class
End Namespace
