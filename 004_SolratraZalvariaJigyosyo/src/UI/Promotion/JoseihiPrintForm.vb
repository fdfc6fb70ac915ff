' Shows a modal dialog where the user picks a claim insurance number from the promotion object and
' prints its subsidy expense report. ShowDialog must store the promotion before the form loads,
' because Load reads its number list to fill the combo box. Print maps the combo selection back to
' that list by position.
Imports Solratra.Zalvaria.Jigyosyo.Print
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion

Namespace UI.Promotion
''' <summary>
''' 社会福祉法人軽減市町村助成費印刷画面
''' </summary>
Public Class JoseihiPrintForm
    Private municipalityPromotion As IMunicipalityPromotion


    ''' <summary>
    ''' 社会福祉法人軽減市町村助成費印刷画面を表示する処理
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal promotion As IMunicipalityPromotion) As DialogResult
        Try
            ' Must be set before MyBase.ShowDialog, because the Load event runs inside that call
            ' and reads this field.
            Me.municipalityPromotion = promotion

            Return MyBase.ShowDialog(owner)

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If

        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

        ' Reached only after a caught error.
        Return DialogResult.None

    End Function

    ''' <summary>
    ''' [印刷]ボタン押下時の処理
    ''' </summary>
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        Dim index As Integer = icmb_Insurance.SelectedIndex
        ' Combo items were added in list order, so the selected index names the same entry here.
        Dim claimInsuranceNo As String = CStr(municipalityPromotion.GetClaimInsuranceNoList()(index))
        Dim expense As [TO].MunicipalityPromotionExpense = municipalityPromotion.GetMunicipalityPromotionExpense()

        Dim helper As PromotionExpenseParticularReportPrint = New PromotionExpenseParticularReportPrint()

        helper.Print(expense, claimInsuranceNo)

    End Sub

    ''' <summary>
    ''' [閉じる]ボタン押下時の処理
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' フォームLoad時の処理
    ''' </summary>
    Private Sub JoseihiPrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim claimInsuranceNoList As IList = municipalityPromotion.GetClaimInsuranceNoList()

        'コントローラクラスを生成
        Dim promotionController As New Controller.Promotion.PromotionController()
        Dim index As Integer
        For Each claimInsuranceNo As String In claimInsuranceNoList
            ' Shows characters 2 to 7, so each number needs at least 8 characters; the full number
            ' is kept as a sub-item.
            index = icmb_Insurance.Items.Add(claimInsuranceNo.Substring(2, 6) + "：" + promotionController.GetClaimInsuranceName(claimInsuranceNo))
            icmb_Insurance.Items(index).SubItems.Add(claimInsuranceNo)
        Next

        ' With an empty list there is nothing to print, so both controls are disabled.
        If icmb_Insurance.Items.Count > 0 Then
            icmb_Insurance.SelectedIndex = 0
        Else
            icmb_Insurance.Enabled = False
            btn_Print.Enabled = False
        End If

    End Sub


End Class
End Namespace
