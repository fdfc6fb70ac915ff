Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.CarePlan
Imports Solratra.Zalvaria.Jigyosyo.Business.CarePlan.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Print

Namespace Solratra.Zalvaria.Jigyosyo.UI.CarePlan
''' <summary>
''' サービス提供終了確認画面. Lists the care plans loaded for the chosen target month with their
''' service periods, and prints them as 介護予防サービス計画目標達成情報, one report per insurer.
''' </summary>
Public Class CarePlanControl
    Implements IMenuClosingHandler

#Region "フィールド"

    Private observable As New UIObservable

    ''' <summary>
    ''' 表示中の対象年月のケアプラン登録明細（CarePlanRegistDetail）のリスト
    ''' </summary>
    Private carePlans As IList = New ArrayList

#End Region

#Region "コンストラクタ"

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="observer">戻る時に通知するメニュー</param>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        observable.AddObserver(observer)
    End Sub

#End Region

#Region "画面イベント処理"

    Private Sub CarePlanControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '対象年月のセット
            SetTargetMonths()
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ツールバーのクリックイベント
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' The indexes count the separators too, as on the other screens.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0          '戻る
                DoReturn()
            Case 2          '印刷
                DoPrint()
        End Select
    End Sub

    Private Sub icmb_TargetMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_TargetMonth.SelectedIndexChanged
        If icmb_TargetMonth.SelectedItem Is Nothing Then
            Return
        End If
        Try
            ShowCarePlans(GetTargetMonth())
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' メニューFormから閉じられた時に実行する
    ''' </summary>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        'この画面は編集しないため、なにもしない
    End Sub

#End Region

#Region "制御用メソッド"

    ''' <summary>
    ''' 戻る処理
    ''' </summary>
    Private Sub DoReturn()
        '戻るが押された時は、メニューへ通知
        observable.NotifyMenu()
        Dispose()
    End Sub

    ''' <summary>
    ''' ケアプランが読み込まれている対象年月をセットする（新しい順、先頭を選択）
    ''' </summary>
    Private Sub SetTargetMonths()
        icmb_TargetMonth.Items.Clear()
        Dim i As Integer
        For Each targetMonth As String In CarePlanManager.GetInstance().GetTargetMonths()
            i = icmb_TargetMonth.Items.Add(DateUtil.ToJapaneseMonth(targetMonth))
            icmb_TargetMonth.Items(i).SubItems.Add(targetMonth)
        Next
        ' Selecting raises SelectedIndexChanged, which lists the plans of that month.
        If icmb_TargetMonth.Items.Count > 0 Then
            icmb_TargetMonth.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 選択中の対象年月（yyyyMM）を返す
    ''' </summary>
    Private Function GetTargetMonth() As String
        Return CStr(icmb_TargetMonth.SelectedItem.SubItems(1).Value)
    End Function

    ''' <summary>
    ''' 対象年月のケアプランを一覧に表示する
    ''' </summary>
    Private Sub ShowCarePlans(ByVal targetMonth As String)
        carePlans = CarePlanManager.GetInstance().GetRegistDetails(targetMonth)

        lsv_CarePlan.BeginUpdate()
        lsv_CarePlan.Items.Clear()
        For Each detail As CarePlanRegistDetail In carePlans
            Dim item As New ListViewItem(ToInsuranceNo(detail.GetInsuranceNo()))
            item.SubItems.Add(detail.GetInsuredNo())
            item.SubItems.Add(detail.GetServiceKindCode())
            item.SubItems.Add(detail.GetServiceOfficeNo())
            item.SubItems.Add(DateUtil.ToJapaneseMonth(detail.GetServiceStartYM()))
            item.SubItems.Add(DateUtil.ToJapaneseMonth(detail.GetServiceEndYM()))
            lsv_CarePlan.Items.Add(item)
        Next
        lsv_CarePlan.EndUpdate()
    End Sub

    ''' <summary>
    ''' 印刷処理. The header of the report names one insurer, and the plans come ordered by
    ''' insurer, so a new report starts wherever the insurer changes.
    ''' </summary>
    Private Sub DoPrint()
        If carePlans.Count = 0 Then
            MessageBoxViewer.ShowDialog("N089")
            Return
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim loginOffice As Office = OfficeLedger.GetInstance().GetLoginOffice()
            Dim targetMonth As String = GetTargetMonth()
            Dim printer As New CarePlanTargetAchieveInfoReportPrint
            Dim achievementInfo As CarePlanAchievementInfo = Nothing
            Dim insuranceNo As String = Nothing

            For Each detail As CarePlanRegistDetail In carePlans
                If Not detail.GetInsuranceNo().Equals(insuranceNo) Then
                    If achievementInfo IsNot Nothing Then
                        printer.Print(achievementInfo)
                    End If
                    insuranceNo = detail.GetInsuranceNo()
                    achievementInfo = CreateAchievementInfo(loginOffice, insuranceNo, targetMonth)
                End If
                achievementInfo.GetDetails().Add(detail)
            Next
            printer.Print(achievementInfo)
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 保険者ごとの目標達成情報（頭紙：ログイン事業所と保険者名）を作成する
    ''' </summary>
    Private Function CreateAchievementInfo(ByVal loginOffice As Office, ByVal insuranceNo As String, ByVal targetMonth As String) As CarePlanAchievementInfo
        Dim header As New CarePlanHeader
        header.SetOfficeNo(loginOffice.GetOfficeNo())
        header.SetOfficeName(loginOffice.GetOfficeName())
        header.SetInsuranceAssociationName(GetInsuranceName(insuranceNo, targetMonth))

        Dim achievementInfo As New CarePlanAchievementInfo
        achievementInfo.SetCarePlanHeader(header)
        Return achievementInfo
    End Function

    ''' <summary>
    ''' An insurer missing from the ledger leaves the name empty, as the care-plan lists leave a
    ''' name they can't look up.
    ''' </summary>
    Private Function GetInsuranceName(ByVal insuranceNo As String, ByVal targetMonth As String) As String
        Try
            Return InsuranceLedger.GetInstance().GetInsurance(ToInsuranceNo(insuranceNo), targetMonth).GetInsuranceName()
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' 保険者番号（"00"＋6桁）を6桁で返す. Other lengths are kept, as in the care-plan reports.
    ''' </summary>
    Private Function ToInsuranceNo(ByVal insuranceNo As String) As String
        If insuranceNo.Length = 8 Then
            Return insuranceNo.Substring(2)
        End If
        Return insuranceNo
    End Function

#End Region

End Class
End Namespace
