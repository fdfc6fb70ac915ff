' Lets the user choose one of three office ledger reports and shows a print preview while a worker
' thread builds the chosen report. The ShowDialog overload stores the office number before the
' form loads, and Load uses it to fetch currentOffice and decide which report choices are enabled.
' The Print button routes to one of three Preview methods. Each starts a thread running the
' matching Print method and then shows the preview form modally. The worker closes the preview
' when it finishes, passing both the close and any exception to the preview's UI thread through
' BeginInvoke.
Imports System.Threading

Imports Business.Ledger.MOffice.TO
Imports Controller.Ledger
Imports Print


Namespace UI.Ledger
Public Class OfficePrintForm
    ''' <summary>選択項目</summary>
    ''' <remarks></remarks>
    Private currentOffice As Office

    ''' <summary>印刷プレビューフォーム</summary>
    ''' <remarks></remarks>
    Private PrintPreviewForm As New PrintPreviewForm

    ''' <summary>事業所番号</summary>
    ''' <remarks></remarks>
    Private jigyosyoNo As String = String.Empty

#Region "スレッドデリゲート"

    ''' <summary>
    ''' 例外発生時デリゲート
    ''' </summary>
    ''' <remarks></remarks>
    Private Delegate Sub ThrowExceptionsDelegate(ByVal ex As System.Exception)


    ''' <summary>
    ''' 空のデリゲート
    ''' </summary>
    ''' <remarks></remarks>
    Private Delegate Sub VoidDelegate()
#End Region

    ''' <summary>
    ''' The number must be stored before MyBase.ShowDialog, because the Load event fires inside that
    ''' call and reads jigyosyoNo; an empty string means no office is selected.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal jigyosyoNo As String) As DialogResult

        ' 事業所番号
        Me.jigyosyoNo = jigyosyoNo

        '継承元の処理を実行する
        Return MyBase.ShowDialog(owner)

    End Function

    ''' <summary>
    ''' 戻るボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Return_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Return.Click
        Me.rdo_JigyosyoDaityo.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Radio buttons are tested in order, and the care manager ledger is the fall-through when
    ''' neither of the first two is checked.
    ''' </summary>
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        '事業所台帳
        If Me.rdo_JigyosyoDaityo.Checked Then
            Me.PreviewOffice()
            Return
        End If

        '事業所サービス台帳
        If Me.rdo_JigyosyoServiceDaityo.Checked Then
            Try
                ' 必須チェック
                UIDataValidator.CheckRequire(Me.idt_TaisyoNengetu)
                Me.PreviewOfficeService()
            Catch ex As InvalidDataException
                ' バリデートエラーが発生した場合はメッセージボックスを表示して、フォーカスをセット
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If Not ex.GetControl Is Nothing Then
                    ex.GetControl.Focus()
                End If
            End Try
            Return
        End If

        '事業所ケアマネジャー台帳
        Me.PreviewCareManager()

    End Sub

    ''' <summary>
    ''' 事業所サービス台帳選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo_JigyosyoServiceDaityo_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_JigyosyoServiceDaityo.CheckedChanged
        ' The target month is editable only for the service ledger. Its header turns lime and bold
        ' to mark it required, and otherwise goes back to RGB 192,255,255 with regular weight.
        If Me.rdo_JigyosyoServiceDaityo.Checked Then
            Me.idt_TaisyoNengetu.Enabled = True
            Me.lbl_hed_TaisyoNengetu.BackColor = System.Drawing.Color.Lime
            Me.lbl_hed_TaisyoNengetu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else
            Me.idt_TaisyoNengetu.Enabled = False
            Me.lbl_hed_TaisyoNengetu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_hed_TaisyoNengetu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Regular)
        End If
    End Sub

#Region "印刷"

    ''' <summary>
    ''' 事業所台帳帳票プレビュー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PreviewOffice()

        '事業所台帳印刷
        '印刷スレッドの生成
        Dim printThread As Thread = New Thread(AddressOf Me.PrintOfficeReport)
        ' The preview form's handle must exist before the worker checks InvokeRequired.
        Dim previewHandle As IntPtr = Me.PrintPreviewForm.Handle
        'スレッドの開始
        printThread.Start()

        '印刷プレビュー画面表示
        Me.PrintPreviewForm.ShowDialog()

        ' ShowDialog blocks until the worker (or the user) closes the preview; DoEvents then
        ' handles any messages left pending.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' 事業所サービス台帳帳票プレビュー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PreviewOfficeService()

        ' Converts the Japanese-era month to the format GetOfficeServices takes. The worker runs
        ' the same query again, so this call only catches an empty result before any thread
        ' starts. currentOffice is set only when an office number was given, and this report is
        ' enabled only in that case.
        Dim freeConvTaisyoNengetu As String = Util.DateUtil.ToDominicalMonth(idt_TaisyoNengetu.JapaneseDate)
        Dim officeServices As IList = currentOffice.GetOfficeServices(freeConvTaisyoNengetu)
        If officeServices.Count = 0 Then

            ' With no services for the month, the month field is marked pink and the method
            ' returns before a thread is created, so the preview never opens.
            MessageBoxViewer.ShowDialog("WKN030")
            'エラー対象コントロール色設定
            idt_TaisyoNengetu.ComboColor = Color.Pink
            idt_TaisyoNengetu.Focus()

            Return

        End If

        '事業所サービス台帳印刷
        '印刷スレッドの生成
        Dim printThread As Thread = New Thread(AddressOf Me.PrintOfficeServiceReport)
        ' Reading Handle forces the preview's window handle to exist, so the worker's
        ' InvokeRequired check and BeginInvoke have a target.
        Dim previewHandle As IntPtr = Me.PrintPreviewForm.Handle

        'スレッドの開始
        printThread.Start()

        'プレビューフォーム表示
        Me.PrintPreviewForm.ShowDialog()

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' 事業所ケアマネジャー台帳帳票プレビュー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PreviewCareManager()

        ' This fetch only checks for an empty list; PrintCareManagerReport fetches the list again
        ' on the worker thread.
        Dim offices As IList = currentOffice.GetCareManagers()

        If offices.Count = 0 Then
            ' With no care managers, only message WKN089 is shown and no preview opens.
            MessageBoxViewer.ShowDialog("WKN089")

            Return
        End If

        '帳票印刷
        '印刷スレッドの生成
        Dim printThread As Thread = New Thread(AddressOf Me.PrintCareManagerReport)
        Dim previewHandle As IntPtr = Me.PrintPreviewForm.Handle

        'スレッドの開始
        printThread.Start()

        'プレビューフォーム表示
        Me.PrintPreviewForm.ShowDialog()

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' 事業所台帳帳票印刷
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintOfficeReport()
        ' Runs on the worker thread. It prints every office the controller returns, not just
        ' currentOffice, so it also works when no office was selected.
        Try
            '帳票印刷
            Dim print As New OfficeReportPrint()

            Dim controller As OfficeLedgerController = New OfficeLedgerController
            print.Print(controller.GetOffices)
        Catch ex As System.Exception
            If Me.PrintPreviewForm.InvokeRequired = True Then
                ' The exception is posted to the preview's UI thread, and execution then continues
                ' below, so the preview is closed after a failure as well.
                Me.PrintPreviewForm.BeginInvoke(New OfficePrintForm.ThrowExceptionsDelegate(AddressOf Me.onThrowException), ex)
            Else
                Throw ex
            End If
        End Try

        If Me.PrintPreviewForm.InvokeRequired = True Then
            ' The preview belongs to the UI thread, so the close is posted there; BeginInvoke
            ' returns without waiting for it.
            Me.PrintPreviewForm.BeginInvoke(New OfficePrintForm.VoidDelegate(AddressOf Me.PrintPreviewFormClose))
        Else
            Me.PrintPreviewForm.Close()
        End If

    End Sub

    ''' <summary>
    ''' 事業所サービス台帳帳票印刷
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintOfficeServiceReport()

        Try
            ' Rebuilds the service list from the same month the UI thread checked in
            ' PreviewOfficeService.
            Dim freeTaisyoNengetu As String = Util.DateUtil.ToDominicalMonth(idt_TaisyoNengetu.JapaneseDate)
            Dim officeServices As IList = currentOffice.GetOfficeServices(freeTaisyoNengetu)

            '帳票印刷
            Dim print As New OfficeServiceReportPrint
            ' The Japanese-era month goes to the report as-is, together with the converted-month
            ' service list and the office.
            print.Print(idt_TaisyoNengetu.JapaneseDate, officeServices, currentOffice)

        Catch ex As System.Exception
            If Me.PrintPreviewForm.InvokeRequired = True Then

                Me.PrintPreviewForm.BeginInvoke(New OfficePrintForm.ThrowExceptionsDelegate(AddressOf Me.onThrowException), ex)
            Else
                Throw ex
            End If
        End Try

        If Me.PrintPreviewForm.InvokeRequired = True Then

            Me.PrintPreviewForm.BeginInvoke(New OfficePrintForm.VoidDelegate(AddressOf Me.PrintPreviewFormClose))
        Else
            Me.PrintPreviewForm.Close()
        End If

    End Sub

    ''' <summary>
    ''' 事業所ケアマネジャー台帳帳票印刷
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintCareManagerReport()

        Try
            '印刷データの取得
            Dim offices As IList = currentOffice.GetCareManagers()
            '帳票印刷
            Dim print As New CareManagerReportPrint
            ' The office number is passed with the care manager list, since the list alone does
            ' not carry it.
            print.Print(offices, currentOffice.GetOfficeNo())

        Catch ex As System.Exception
            If Me.PrintPreviewForm.InvokeRequired = True Then
                Me.PrintPreviewForm.BeginInvoke(New OfficePrintForm.ThrowExceptionsDelegate(AddressOf Me.onThrowException), ex)
            Else
                Throw ex

            End If
        End Try

        If Me.PrintPreviewForm.InvokeRequired = True Then
            Me.PrintPreviewForm.BeginInvoke(New OfficePrintForm.VoidDelegate(AddressOf Me.PrintPreviewFormClose))
        Else
            Me.PrintPreviewForm.Close()
        End If

    End Sub

#End Region

#Region "Thread関連"

    ''' <summary>
    ''' 非同期例外発生時処理
    ''' </summary>
    ''' <param name="ex">例外情報</param>
    ''' <remarks></remarks>
    Public Sub onThrowException(ByVal ex As System.Exception)

        ' Runs on the preview's UI thread through BeginInvoke and rethrows a new exception that
        ' keeps only the original message, not its type or stack trace.
        Throw New System.Exception(ex.Message)

    End Sub

    ''' <summary>
    ''' 印刷プレビュー画面非表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintPreviewFormClose()
        ' Target of VoidDelegate from the worker threads; closing the preview ends the modal
        ' ShowDialog in the Preview methods.
        Me.PrintPreviewForm.Close()

    End Sub
#End Region
    Private Sub OfficePrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 事業所台帳ラジオ選択
        Me.rdo_JigyosyoDaityo.Checked = True

        ' エラー対象コントロール色設定を初期化する
        Me.idt_TaisyoNengetu.ComboColor = Color.White
        ' The default choice is the office ledger, which needs no month, so the month starts
        ' disabled.
        Me.idt_TaisyoNengetu.Enabled = False

        ' Without an office number only the office ledger can run, because the other two reports
        ' read currentOffice, which stays Nothing here.
        If jigyosyoNo.Equals(String.Empty) Then
            ' 事業所未選択の場合

            ' 【事業所情報表示】
            Me.lbl_JigyosyoNo.Text = String.Empty 'NULL事業所番号
            Me.lbl_JigyosyoName.Text = String.Empty 'NULL事業所名

            '【印刷対象ラジオグループ】
            Me.rdo_JigyosyoDaityo.Checked = True           '事業所台帳
            Me.rdo_JigyosyoDaityo.Enabled = True           '事業所台帳
            Me.rdo_JigyosyoServiceDaityo.Checked = False   '事業所サービス台帳
            Me.rdo_JigyosyoServiceDaityo.Enabled = False   '事業所サービス台帳
            Me.rdo_JigyosyoCareManagerDaityo.Checked = False    '事業所ケアマネジャー台帳
            Me.rdo_JigyosyoCareManagerDaityo.Enabled = False    '事業所ケアマネジャー台帳
        Else

            ' 事業所選択済みの場合

            '【印刷対象ラジオグループ】
            Me.rdo_JigyosyoDaityo.Checked = True           '事業所台帳
            Me.rdo_JigyosyoDaityo.Enabled = True           '事業所台帳
            Me.rdo_JigyosyoServiceDaityo.Checked = False   '事業所サービス台帳
            Me.rdo_JigyosyoServiceDaityo.Enabled = True   '事業所サービス台帳
            Me.rdo_JigyosyoCareManagerDaityo.Checked = False    '事業所ケアマネジャー台帳
            Me.rdo_JigyosyoCareManagerDaityo.Enabled = True    '事業所ケアマネジャー台帳

            ' 事業所取得
            Dim controller As OfficeLedgerController = New OfficeLedgerController
            ' Loads the selected office once; the service and care manager paths read this shared
            ' field later.
            Me.currentOffice = controller.GetOffice(Me.jigyosyoNo)

            '【事業所情報】
            Me.lbl_JigyosyoNo.Text = currentOffice.GetOfficeNo()
            Me.lbl_JigyosyoName.Text = currentOffice.GetOfficeName()
        End If

        '【対象年月】
        idt_TaisyoNengetu.JapaneseDate = Util.DateUtil.ToJapaneseMonth(System.DateTime.Now)

    End Sub
End Class
End Namespace
