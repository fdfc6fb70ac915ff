' Sets up and drives the invoice summary page, which sits between the detail screen and the user
' selection screen. The constructor stores the observer and page mode. On load, the add-on unit
' inputs are made editable for the insurance column and the three public-expense columns, across
' three rows. The claimed-amount and user-burden fields are disabled, and the high-cost burden
' group ends up hidden. The Return and Back buttons report to the observer, asking for
' confirmation first unless the mode is Reference; Back also clears stored totals and page flags.
Imports Business.Invoice
Imports Business.Invoice.OutputData.SyukeiInvoice
Imports Business.Invoice.SyukeiInvoice
Imports Business.Invoice.SyukeiKagoData
Imports Business.Invoice.SyukeiTeikyoData

Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public WithEvents lbl_TTanka As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh3 As System.Windows.Forms.Label
    Public WithEvents lbl_THoken As System.Windows.Forms.Label
    Public WithEvents lbl_THeader2 As System.Windows.Forms.Label
    Public WithEvents lbl_insuranceTradingVolumeUnitPrice As System.Windows.Forms.Label
    Public WithEvents lbl_THeader1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice1 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents lbl_THeader4 As System.Windows.Forms.Label
    Public WithEvents lbl_THeader5 As System.Windows.Forms.Label
    Public WithEvents lbl_THeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice3 As System.Windows.Forms.Label

#Region "Declares"

    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Runs the parameterless constructor first, so its setup is done before the observer and
        ' mode are assigned.
        Me.New()

        observable.SetObserver(observer)
        ' Both navigation handlers read this value; Reference mode skips their confirmation
        ' dialogs.
        currentMode = mode

    End Sub

#End Region

    Private Sub SyukeiShisetsuControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grp_TradingVolume.Visible = True
        ' This is shown here but hidden again by the last step of this handler, so after Load it
        ' is not visible.
        grp_TKRiyosyaFtnGaku.Visible = True

        '入力可能に設定
        Me.inm_Hoken_KasanTani_m1.Enabled = True
        ' The suffixes _m1 to _m3 index the three rows; each row enables the insurance column and
        ' public-expense columns 1 to 3.
        Me.inm_Kouhi1_KasanTani_m1.Enabled = True
        Me.inm_Kouhi2_KasanTani_m1.Enabled = True
        Me.inm_Kouhi3_KasanTani_m1.Enabled = True
        Me.inm_Hoken_KasanTani_m2.Enabled = True
        Me.inm_Kouhi1_KasanTani_m2.Enabled = True
        Me.inm_Kouhi2_KasanTani_m2.Enabled = True
        Me.inm_Kouhi3_KasanTani_m2.Enabled = True
        Me.inm_Hoken_KasanTani_m3.Enabled = True
        Me.inm_Kouhi1_KasanTani_m3.Enabled = True
        Me.inm_Kouhi2_KasanTani_m3.Enabled = True
        Me.inm_Kouhi3_KasanTani_m3.Enabled = True
        ' From here to the end of the list, claimed amounts and user-burden amounts are disabled,
        ' so the user cannot type into them.
        Me.inm_insuranceTradingVolumeAmountClaimed.Enabled = False
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = False
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = False
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = False

        Me.inm_InsuranceAmountClaimed.Enabled = False
        Me.inm_PublicExpenseAmountClaimed1.Enabled = False
        Me.inm_PublicExpenseAmountClaimed2.Enabled = False
        Me.inm_PublicExpenseAmountClaimed3.Enabled = False
        Me.inm_InsuranceUserWeightedAmount.Enabled = False
        Me.inm_PublicExpenseUserWeightedAmount1.Enabled = False
        Me.inm_PublicExpenseUserWeightedAmount2.Enabled = False
        Me.inm_PublicExpenseUserWeightedAmount3.Enabled = False
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Enabled = False
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = False
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = False
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = False
        Me.inm_foodCostUserWeightedTotal.Enabled = False

        '高額の人は非表示にする
        grp_TKRiyosyaFtnGaku.Visible = False
    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn

        ' Only in non-Reference modes is the user asked to confirm leaving for the user selection
        ' screen.
        If currentMode <> PageMode.Reference Then
            Dim result As DialogResult = MessageBoxViewer.ShowDialog("QKC031", {"利用者選択画面"})
            ' Only an explicit No aborts; any other dialog result falls through to the cancel
            ' notification.
            If result = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Me.observable.NotifyCancel()
    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        Dim result As DialogResult
        If currentMode <> PageMode.Reference Then
            result = MessageBoxViewer.ShowDialog("QKC031", {"明細情報画面"})
            If result = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' Stored totals are discarded only when the mode is non-Reference and the user has
            ' confirmed.
            StyleInvoice.RemoveAllTotalInfo()
        End If
        ' These resets run on every Back path, including Reference mode, before the observer is
        ' told to move to the previous page.
        flgScreenInitialize.Clear()
        flgNext = False
        Me.observable.NotifyNextPage(PageTransition.PrePage)

    End Sub

End Class

End Namespace
