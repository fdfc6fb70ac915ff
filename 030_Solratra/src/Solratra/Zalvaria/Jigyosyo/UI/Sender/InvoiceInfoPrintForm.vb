' Lets the user choose between an existing earlier invoice info and a new one built from a claim
' year, then prints the chosen one. ShowDialog must run first: it fills the two fields, enables
' the radio buttons and labels, and preselects an option. The Select handler then reads those
' fields through the checked radio button. The identification number "7113" is tested at each
' stage to choose the invoice info class, the label text and the report printer.
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Print

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
Public Class InvoiceInfoPrintForm

#Region "変数"

    ''' <summary>
    ''' 交換情報様式第一(旧)
    ''' </summary>
    Private beforeInvoiceInfo As ISenderInvoiceInfo = Nothing

    ''' <summary>
    ''' 交換情報様式第一(新)
    ''' </summary>
    Private afterInvoiceInfo As ISenderInvoiceInfo = Nothing

#End Region

#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region "パブリックメソッド"

    ''' <summary>
    ''' ダイアログの表示
    ''' </summary>
    ''' <param name="owner">ダイアログのオーナー</param>
    ''' <param name="beforeInvoiceInfo">作成対象の交換情報様式第一(旧)</param>
    ''' <param name="afterInvoiceClaimYear">作成対象の交換情報様式第一(新)の請求年月</param>
    ''' <returns>ダイアログのリターン値</returns>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, _
                                          ByVal beforeInvoiceInfo As ISenderInvoiceInfo, _
                                          ByVal afterInvoiceClaimYear As ClaimYear) As DialogResult

        ' Clear both fields first, so a reused form instance never keeps data from an earlier
        ' call.
        Me.beforeInvoiceInfo = Nothing
        afterInvoiceInfo = Nothing
        If beforeInvoiceInfo IsNot Nothing Then
            Me.beforeInvoiceInfo = beforeInvoiceInfo
        End If

        ' A Nothing claim year leaves afterInvoiceInfo as Nothing, which disables the after option
        ' below.
        If (afterInvoiceClaimYear IsNot Nothing) Then
            ' "7113" wraps the claim year in SenderSOInvoiceInfo; any other number uses
            ' SenderInvoiceInfo.
            If afterInvoiceClaimYear.GetExchangeInfoIdentificationNo = "7113" Then
                afterInvoiceInfo = New SenderSOInvoiceInfo(afterInvoiceClaimYear)
            Else
                afterInvoiceInfo = New SenderInvoiceInfo(afterInvoiceClaimYear)
            End If
        End If

        ' Uncheck both buttons before deciding which one is enabled, so at most one ends up
        ' checked.
        rdo_Before.Checked = False
        rdo_After.Checked = False

        ' Without earlier info, the before option cannot be picked and its labels are blanked.
        ' Otherwise the labels show the Japanese month and "総合" for "7113" or "請求" for anything
        ' else.
        If Me.beforeInvoiceInfo Is Nothing Then
            rdo_Before.Enabled = False
            lbl_BeforeServiceMonth.Text = String.Empty
            lbl_BeforeServiceDistinction.Text = String.Empty
        Else
            rdo_Before.Enabled = True
            lbl_BeforeServiceMonth.Text = Util.DateUtil.ToJapaneseMonth(Me.beforeInvoiceInfo.GetClaimYear.GetServiceMonth)
            If Me.beforeInvoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo = "7113" Then
                lbl_BeforeServiceDistinction.Text = "総合"
            Else
                lbl_BeforeServiceDistinction.Text = "請求"
            End If
        End If

        If afterInvoiceInfo Is Nothing Then
            rdo_After.Enabled = False
            lbl_AfterServiceMonth.Text = String.Empty
            lbl_AfterServiceDistinction.Text = String.Empty
        Else
            rdo_After.Enabled = True
            lbl_AfterServiceMonth.Text = Util.DateUtil.ToJapaneseMonth(afterInvoiceInfo.GetClaimYear.GetServiceMonth)
            If afterInvoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo = "7113" Then
                lbl_AfterServiceDistinction.Text = "総合"
            Else
                lbl_AfterServiceDistinction.Text = "請求"
            End If
        End If

        ' The earlier info is preselected when present. If neither side exists, nothing is checked
        ' and Select does nothing.
        If rdo_Before.Enabled = True Then
            rdo_Before.Checked = True
        ElseIf rdo_After.Enabled = True Then
            rdo_After.Checked = True
        End If

        Return MyBase.ShowDialog(owner)

    End Function
#End Region

#Region "イベント"

    ''' <summary>
    ''' Prints the info behind the checked radio button.
    ''' </summary>
    Private Sub btn_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_select.Click

        Dim targetInvoiceInfo As ISenderInvoiceInfo = Nothing

        If rdo_Before.Checked Then
            targetInvoiceInfo = beforeInvoiceInfo
        ElseIf rdo_After.Checked Then
            targetInvoiceInfo = afterInvoiceInfo
        End If

        ' Returns without printing when no option is checked or the chosen side has no info.
        If targetInvoiceInfo Is Nothing Then
            Return
        End If

        ' The report class follows the same "7113" test used when the info was built, so SO
        ' invoice info goes to InvoiceInfoSOReportPrint.
        If targetInvoiceInfo.GetClaimYear().GetExchangeInfoIdentificationNo() = "7113" Then

            Dim InvoiceInfoSOReportPrint As New InvoiceInfoSOReportPrint()

            InvoiceInfoSOReportPrint.Print(targetInvoiceInfo)
        Else
            Dim invoiceInfoReportPrint As New InvoiceInfoReportPrint()

            invoiceInfoReportPrint.Print(targetInvoiceInfo)
        End If
    End Sub

    ''' <summary>
    ''' Closing the modal dialog ends ShowDialog for the caller.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

#End Region


End Class
End Namespace
