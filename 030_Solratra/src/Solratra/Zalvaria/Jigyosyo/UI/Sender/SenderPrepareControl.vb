' Declares the designer half of a user control that gathers the inputs for sender output: a drive
' and file-path area, claim-month selectors, a medium combo, three Spread grids, a toolbar with
' return and print buttons, and a guide tab with embedded browsers. It also holds the private
' state the control's logic shares. Benefit and reexamination data are kept apart, each with its
' own info object and claim year, and two preview forms are held for printing. Because the class
' implements IMenuClosingHandler, a host can reach it through that interface. Dispose frees the
' designer's component container before the base control's own cleanup.
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.FreezePane

Imports BP.Invoice

Imports BP.Com
Imports BP.Ledger.User.TO
Imports BP.Master.TO
Imports BP.Sender.TO
Imports B_Ledger_Office_TO
Imports BP.Sender

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class SenderPrepareControl
        Inherits System.Windows.Forms.UserControl
        Implements IMenuClosingHandler

        'Windows フォーム デザイナーで必要です。
        Private components As System.ComponentModel.IContainer

        Friend WithEvents lbl_Ready As System.Windows.Forms.Label
        Friend WithEvents grp_File As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' GrapeCity editors are declared next to DropDownButton fields, the side buttons the
        ''' designer creates for these editors.
        ''' </summary>
        Friend WithEvents icmb_Drive As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents ied_ClaimMonth As GrapeCity.Win.Editors.GcDateTime
        Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
        Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_Drive As System.Windows.Forms.Label
        Friend WithEvents lbl_SelectSeikyuDate As System.Windows.Forms.Label
        Friend WithEvents lbl_Baitai As System.Windows.Forms.Label
        Friend WithEvents ied_FilePath As GrapeCity.Win.Editors.GcTextBox
        Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
        ''' <summary>
        ''' Each grid is declared as a pair: the FpSpread control and the SheetView that holds the
        ''' rows and cells it shows.
        ''' </summary>
        Friend WithEvents spr_SendAfter_Sheet1 As FarPoint.Win.Spread.SheetView
        Friend WithEvents spr_SendAfter As FarPoint.Win.Spread.FpSpread
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents grp_Denso As System.Windows.Forms.GroupBox
        Friend WithEvents icmb_SelectSeikyuMonth As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents spr_InvoiceList_Sheet1 As FarPoint.Win.Spread.SheetView
        Friend WithEvents spr_InvoiceList As FarPoint.Win.Spread.FpSpread
        ''' <summary>
        ''' The separators are ToolBarButton fields too, so they count when buttons are found by
        ''' index.
        ''' </summary>
        Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
        Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_PrintInvoiceList As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents lbl_ReexaminationCnt As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents lbl_BenefitCnt As System.Windows.Forms.Label
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents icmb_Transmission As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents GcTabPage1 As GrapeCity.Win.Containers.GcTabPage
        ''' <summary>
        ''' AxWebBrowser is the ActiveX wrapper of the Internet Explorer browser control from
        ''' SHDocVw.
        ''' </summary>
        Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
        Friend WithEvents tab_p_Jigyosyo As GrapeCity.Win.Containers.GcTabPage
        Friend WithEvents spr_Jigyosyo As FarPoint.Win.Spread.FpSpread
        Friend WithEvents spr_Jigyosyo_Sheet1 As FarPoint.Win.Spread.SheetView
        Friend WithEvents tab_Guide As GrapeCity.Win.Containers.GcTabControl
        Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
        Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
        Friend WithEvents btn_SelectDrectory As System.Windows.Forms.Button
        ''' <summary>
        ''' Date validator from the GrapeCity editors library, for checking input in the date
        ''' editors.
        ''' </summary>
        Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator

        ''' <summary>
        ''' An untyped IList, so the declaration does not fix the item type and items come back as
        ''' Object.
        ''' </summary>
        Private senderInvoices As System.Collections.IList

        '給付情報のクラス
        Private senderBenefit As SenderBenefitInfo

        '再審査情報のクラス
        Private senderReexamination As SenderReexaminationInfo

        Private benefitClaimYear As ClaimYear

        ''' <summary>
        ''' A second ClaimYear field, so the reexamination claim year can differ from the benefit
        ''' claim year.
        ''' </summary>
        Private reexaminationClaimYear As ClaimYear

        '作成媒体の選択肢（icmb_Transmission の SelectedValue と比べる）
        Private Const TRANSMISSION_ITEM1 As String = "伝送（ＩＳＤＮ）"
        Private Const TRANSMISSION_ITEM2 As String = "伝送（インターネット）"
        ''' <summary>
        ''' Third choice, beside the two transmission kinds above.
        ''' </summary>
        Private Const SPECIFY_FOLDER_ITEM As String = "指定フォルダ"

        'プレビュー画面
        Private iInfoPrintForm As InvoiceInfoPrintForm
        'プレビュー画面
        Private iListPrintForm As InvoiceListPrintForm

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally ensures MyBase.Dispose still runs when disposing the components throws.
            Try
                ' When disposing is False the call comes from the finalizer, where managed objects
                ' must not be touched; components is Nothing if the designer created no
                ' container-owned components.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
