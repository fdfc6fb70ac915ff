' Runs the dialog for confirming specific medical care acts on an invoice style. The ShowDialog
' overload stores the style and page mode before the form appears, because the Load handler reads
' both. Load then fills the service list from the medical service master, leaving out excluded
' item codes, and shows the style's existing specific-consultation details. The → button, which a
' double-click on the list also triggers, moves the active service row into input. Copy replaces
' the detail list from the copy source. Reference mode turns off every editing control.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Common
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
'================================================================================
'   クラス   : TokuteiForm
'   処理概要 : 特定診療行為確認画面
'   作成日時 : 2009/08/24
'================================================================================

Partial Public Class TokuteiForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lbl_Houbetsu3_1 As System.Windows.Forms.Label
    Public WithEvents lbl_THeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu2_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu1_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu2_2 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu1_2 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu3_2 As System.Windows.Forms.Label
    Public WithEvents lbl_THeader4 As System.Windows.Forms.Label
    Public WithEvents grp_NissuKaisu As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Read by the → button: while true, choosing a new service first asks for confirmation (C002),
    ''' so unfinished input is not thrown away silently.
    ''' </summary>
    Private editting As Boolean = False
    Private isNew As Boolean = False
    Private seqNo As Integer = 0
    Private LifeInsurance As Integer = 0
    Private cancelFlag As Boolean = False

    ''' <summary>
    ''' Constructor method
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' show dialog
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="styleInvoice"></param>
    ''' <param name="mode"></param>
    ''' <returns></returns>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, _
            ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal mode As PageMode) As DialogResult
        ' optionStyle and currentMode must be assigned before MyBase.ShowDialog, because Load runs
        ' inside that call and reads both of them.
        Try
            tab_Info.SelectedIndex = 1
            optionStyle = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
            SetDisplayHeader()
            currentMode = mode
            Return MyBase.ShowDialog(owner)
        Catch ex As InvalidDataException
            ' A validation failure shows the message for its code and moves focus to the offending
            ' control when the exception carries one.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Reached only after an exception, so callers get None instead of OK or Cancel.
        Return Windows.Forms.DialogResult.None
    End Function

    ''' <summary>
    ''' Page Load
    ''' </summary>
    Private Sub TokuteiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ガイダンス
        SetGuide()
        ' タブページ,不要入力情報
        tab_Info.SelectedIndex = 1

        spr_ServiceList_Sheet1.RowCount = 0
        spr_TokuteiList_Sheet1.RowCount = 0

        ' Law slots 1 to 3 are handled the same way: an empty law number blanks both of its
        ' labels, otherwise both show it with the "法：" prefix.
        If optionStyle.GetBasicInfo.GetLawNo(1).Equals("") Then
            lbl_Houbetsu1_1.Text = ""
            lbl_Houbetsu1_2.Text = ""
        Else
            lbl_Houbetsu1_1.Text = "法：" & optionStyle.GetBasicInfo.GetLawNo(1)
            lbl_Houbetsu1_2.Text = "法：" & optionStyle.GetBasicInfo.GetLawNo(1)
        End If

        If optionStyle.GetBasicInfo.GetLawNo(2).Equals("") Then
            lbl_Houbetsu2_1.Text = ""
            lbl_Houbetsu2_2.Text = ""
        Else
            lbl_Houbetsu2_1.Text = "法：" & optionStyle.GetBasicInfo.GetLawNo(2)
            lbl_Houbetsu2_2.Text = "法：" & optionStyle.GetBasicInfo.GetLawNo(2)
        End If

        If optionStyle.GetBasicInfo.GetLawNo(3).Equals("") Then
            lbl_Houbetsu3_1.Text = ""
            lbl_Houbetsu3_2.Text = ""
        Else
            lbl_Houbetsu3_1.Text = "法：" & optionStyle.GetBasicInfo.GetLawNo(3)
            lbl_Houbetsu3_2.Text = "法：" & optionStyle.GetBasicInfo.GetLawNo(3)
        End If


        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel
        Dim controller As DataController
        Dim list As IList
        Dim medicalCareMst As MedicalCare
        Dim rowIndex As Integer = 0
        Dim excludeConditions As ArrayList

        controller = New DataController

        ' 整形サービスマスタの内容を取得する
        ' 様式05,16,09の場合は70。06,17,10の場合は60
        Dim no As String = ""

        ' Any other style number leaves no as the empty string, and that value is passed to the
        ' master lookup unchanged.
        Select Case optionStyle.GetBasicInfo.GetStyleNo
            Case "05", "16", "09"
                no = "70"
            Case "06", "17", "10"
                no = "60"
        End Select
        ' The lookup is keyed by the master number and the service year-month, so the list follows
        ' the invoice's service month.
        list = controller.GetMedicalServiceMaster(no, optionStyle.GetBasicInfo.GetServiceYmm)

        ' スプレッド初期化
        spr_ServiceList_Sheet1.RowCount = list.Count

        ' Writes go straight to the data model. rowIndex advances only for kept items, so the rows
        ' stay packed with no gaps.
        dataModel = spr_ServiceList_Sheet1.Models.Data

        '除外条件
        excludeConditions = SetExcludeCondition(optionStyle.GetBasicInfo.GetStyleNo)
        ' データ存在チェック
        For Each medicalCareMst In list
            ' 除外条件チェック
            If IsExcludeCondition(medicalCareMst.GetServiceItemCode, excludeConditions) Then
                ' Each excluded item shrinks the row count sized from list.Count. For example, 5
                ' master items with 2 excluded leave 3 rows, filled at indexes 0 to 2.
                spr_ServiceList_Sheet1.RowCount -= 1
                Continue For
            End If

            ' スプレッドに値をセットする
            dataModel.SetValue(rowIndex, 0, medicalCareMst.GetServiceItemCode)
            dataModel.SetValue(rowIndex, 1, medicalCareMst.GetServiceName)
            ' Column 2 stores the whole MedicalCare object, not a display value, so later row
            ' selection can get the master record back.
            dataModel.SetValue(rowIndex, 2, medicalCareMst)

            rowIndex += 1
        Next

        ' サービスリストの一行目を選択状態にする
        If spr_ServiceList_Sheet1.Rows.Count > 0 Then
            ' Row 0 is preselected only when something survived exclusion. With an empty list, →
            ' stays disabled because there is nothing to move.
            SelectServiceRow(0)
            btn_Right.Enabled = True
        Else
            btn_Right.Enabled = False
        End If

        ' 特定診療リスト取得・状態設定
        detailList = optionStyle.GetSpecificConsultationList()
        ' Inputs are disabled and default mode is set only after the list is shown, so the form
        ' opens with nothing being edited.
        ShowTokuteiList()
        ' 入力項目のクリア
        SetEnableInputControll(False)

        SetDefaultMode()

        '複写ボタン使用可能状態設定
        If optionStyle.IsSpecificConsultationCopySource Then
            ' Copy is allowed only when the style reports a copy source.
            btn_Copy.Enabled = True
        Else
            btn_Copy.Enabled = False
        End If
        '照会のみの場合の画面項目制御
        If currentMode = PageMode.Reference Then
            ' This block runs after the copy-button setup, so reference mode turns Copy off even
            ' when a copy source exists.
            icmb_Syobyomei.Enabled = False
            btn_Right.Enabled = False
            btn_Down.Enabled = False
            btn_Up.Enabled = False
            btn_RowDelete.Enabled = False
            btn_Kakutei.Enabled = False
            btn_Copy.Enabled = False
            btn_Back.Text = "閉じる"
        Else

            btn_Kakutei.Enabled = True
            btn_Back.Text = "キャンセル"
        End If


    End Sub

    ''' <summary>
    ''' 複写押下時の処理
    ''' </summary>
    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click
        ' Confirmation is needed only when details already exist. With an empty list, the copy
        ' goes ahead without a prompt.
        If spr_TokuteiList_Sheet1.RowCount > 0 AndAlso MessageBoxViewer.ShowDialog("C021") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' After copying, the list is redrawn and input is reset to its default, non-editing state.
        optionStyle.CopySpecificConsultationInvoice()
        ShowTokuteiList()

        SetEnableInputControll(False)

        SetDefaultMode()
        '必要ありと判断した場合：生命の実施の有無
        SetLifeInsuranceControll(False)

    End Sub

    '2017TA1手書き端末導入
    ''' <summary>
    ''' →押下時の処理
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click

        ' メッセージ表示、[いいえ]ならば処理終了
        If editting OrElse IsSyobyomei() Then
            ' Answering No leaves the current input as it is.
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' 全項目を活性化する
            SetEnableInputControll(False)
        End If
        '褥瘡の項目を疾病名に選択されていなければ警告を出す
        Dim i As Integer = spr_ServiceList_Sheet1.ActiveRowIndex
        ' Service item code "0035" brings up warning W036 unless the care state code is "24" or
        ' "25". The warning does not stop the selection below.
        If spr_ServiceList_Sheet1.GetValue(i, 0).Equals("0035") Then
            If optionStyle.GetBasicInfo.GetCareStateCode.Equals("24") Or optionStyle.GetBasicInfo.GetCareStateCode.Equals("25") Then
                '褥瘡に関連する処理を行いません
            Else
                MessageBoxViewer.ShowDialog("W036")
            End If
        End If
        ' Uses the active row of the service list, not necessarily row 0.
        SelectMedicalCode(i)
        '選択した診療行為の名称をスプレッドにセットする
        SetInsertMode()
        '必要ありと判断した場合：生命の実施の有無
        SetLifeInsuranceControll(True)
    End Sub

    ''' <summary>
    ''' ダブルクリック押下時の処理
    ''' </summary>
    Private Sub spr_ServiceList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_ServiceList.CellDoubleClick

        ' Double-clicks on the column header are ignored.
        If e.ColumnHeader Then
            Exit Sub
        End If

        '2017TA1手書き端末導入
        If currentMode = PageMode.Reference Then
            ' In reference mode the double-click is cancelled so the spread takes no action.
            e.Cancel = True
            Exit Sub
        End If
        ' Respects the same enabled state as the → button, so a double-click can never do more
        ' than a click could.
        If Not btn_Right.Enabled Then
            Exit Sub
        End If

        ' Reuses the button handler, including its confirmation and warning dialogs.
        btn_Right_Click(sender, e)

        ' Cancels the spread's own double-click handling once the row has been taken over.
        e.Cancel = True

    End Sub

End Class
End Namespace
