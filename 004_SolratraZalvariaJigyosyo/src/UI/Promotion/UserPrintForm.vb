' Runs a modal dialog for printing a reduction info list report for one municipality promotion.
' The caller hands the promotion to the ShowDialog overload, which stores it for the Load and
' button handlers. Load fills the style and claim-month combos. Set fetches service months for
' those choices, locks both combos and enables the service-month combo and Print, while Reset
' undoes this. Each combo item shows display text and keeps its raw value in SubItems(1), which
' the handlers read back.
Imports Solratra.Zalvaria.Jigyosyo.Controller.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Print
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace UI.Promotion
Public Class UserPrintForm

    ''' <summary>
    ''' Assigned only in the ShowDialog overload, and read by Load, Set and Print.
    ''' </summary>
    Private promotion As IMunicipalityPromotion

    ''' <summary>
    ''' フォームの表示
    ''' </summary>
    ''' <param name="owner">通知を受けるウィンドウハンドル</param>
    ''' <param name="promotion">市町村販売促進ビジネスオブジェクト</param>
    ''' <returns>ダイアログの結果</returns>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal promotion As IMunicipalityPromotion) As DialogResult
        Try
            ' Must be stored before MyBase.ShowDialog, because the Load handler runs inside that
            ' call and reads the field.
            Me.promotion = promotion
            Return MyBase.ShowDialog(owner)

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

        Return DialogResult.None
    End Function

    ''' <summary>
    ''' コマンドボタン押下時（閉じる)
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' フォームロード時
    ''' </summary>
    Private Sub UserPrintForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Comboボックスに値を設定
        Dim Controller As New PromotionController()

        ' Keyed by style number, so service kinds sharing a style appear once, keeping the first
        ' IdentificationNo seen, and the combo is ordered by style number. For example, kinds with
        ' style numbers 3, 1, 3 give two items: style 1, then style 3.
        Dim styleNoMap As New SortedList()

        For Each serviceKind As ServiceKind In Controller.GetServiceKindList()
            If Not styleNoMap.ContainsKey(serviceKind.GetIdentificationNo().GetStyleNo()) Then
                styleNoMap.Add(serviceKind.GetIdentificationNo().GetStyleNo(), serviceKind.GetIdentificationNo())
            End If
        Next
        Dim cnt1 As Integer
        For cnt1 = 0 To styleNoMap.Count - 1
            Dim id As IdentificationNo = styleNoMap.GetByIndex(cnt1)
            Dim idx As Integer = Me.icmb_Style.Items.Add(id.GetStyleName())
            Me.icmb_Style.Items(idx).SubItems.Add(id)
        Next

        Dim monthlyOfficeSituationList As IList = Me.promotion.GetMonthlyOfficeSituationList()
        Dim cnt2 As Integer
        ' Walks the list backwards so its last entry becomes combo item 0. With three months, list
        ' index 2 is added first and is preselected below.
        For cnt2 = monthlyOfficeSituationList.Count - 1 To 0 Step -1

            Dim monthlyOfficeSituation As MonthlyOfficeSituation = monthlyOfficeSituationList(cnt2)
            Dim idx As Integer = Me.icmb_ClaimMonth.Items.Add(DateUtil.ToJapaneseMonth(monthlyOfficeSituation.GetClaimMonth()))
            Me.icmb_ClaimMonth.Items(idx).SubItems.Add(monthlyOfficeSituation.GetClaimMonth())
        Next
        ' Set reads SelectedItem of both combos, so both start with their first item selected.
        Me.icmb_ClaimMonth.SelectedIndex = 0
        Me.icmb_Style.SelectedIndex = 0


        ' Only Set and Close are usable until service months have been loaded.
        Me.btn_Reset.Enabled = False
        Me.icmb_ServiceMonth.Enabled = False
        Me.btn_Print.Enabled = False

    End Sub

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Dim reductionInfoListReportPrint As New ReductionInfoListReportPrint()
        ' The values come from SubItems(1) of each selected item: the raw claim month, service
        ' month and style IdentificationNo. Print is enabled only after Set has filled the
        ' service-month combo.
        reductionInfoListReportPrint.Print(Me.promotion, CStr(Me.icmb_ClaimMonth.SelectedItem.SubItems(1).Value), CStr(Me.icmb_ServiceMonth.SelectedItem.SubItems(1).Value), CType(Me.icmb_Style.SelectedItem.SubItems(1).Value, IdentificationNo))

    End Sub

    Private Sub btn_Set_Click(sender As Object, e As EventArgs) Handles btn_Set.Click
        Try
            'サービス提供月を複数取得
            Dim reductionInfoList As IList = Me.promotion.GetServiceMonthList(CStr(Me.icmb_ClaimMonth.SelectedItem.SubItems(1).Value), CType(Me.icmb_Style.SelectedItem.SubItems(1).Value, IdentificationNo))
            ' An empty or missing list marks both inputs pink and throws N104 with the style combo
            ' attached, so the local catch shows the message and focuses that combo.
            If reductionInfoList Is Nothing OrElse reductionInfoList.Count = 0 Then
                Me.icmb_Style.BackColor = Color.Pink
                Me.icmb_ClaimMonth.BackColor = Color.Pink
                Throw New InvalidDataException("N104", Me.icmb_Style)
            Else
                Me.icmb_Style.BackColor = Color.White
                Me.icmb_ClaimMonth.BackColor = Color.White
                'Comboボックスに設定
                For i As Integer = 0 To reductionInfoList.Count - 1
                    ' Shows the converted month text but stores the raw month string for Print.
                    Dim idx As Integer = Me.icmb_ServiceMonth.Items.Add(DateUtil.ToJapaneseMonth(CStr(reductionInfoList(i))))
                    Me.icmb_ServiceMonth.Items(idx).SubItems.Add(CStr(reductionInfoList(i)))
                Next

                'ボタンの有効無効を設定する
                Me.icmb_ClaimMonth.Enabled = False
                ' Locking the inputs keeps the printed claim month and style matching the service
                ' months just loaded.
                Me.icmb_Style.Enabled = False
                Me.btn_Print.Enabled = True
                Me.btn_Set.Enabled = False
                Me.btn_Reset.Enabled = True
                Me.icmb_ServiceMonth.Enabled = True
                Me.icmb_ServiceMonth.SelectedIndex = 0

                Me.icmb_ServiceMonth.Focus()
            End If
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the service months matters because Set adds items without clearing, so a second Set
    ''' would otherwise append to the old list.
    ''' </summary>
    Private Sub btn_Reset_Click(sender As Object, e As EventArgs) Handles btn_Reset.Click

        Me.icmb_ClaimMonth.Enabled = True
        Me.icmb_Style.Enabled = True
        Me.icmb_ServiceMonth.Items.Clear()
        Me.icmb_ServiceMonth.Enabled = False
        Me.btn_Reset.Enabled = False
        Me.btn_Set.Enabled = True
        Me.btn_Print.Enabled = False
        Me.icmb_Style.Focus()
    End Sub

End Class
End Namespace
