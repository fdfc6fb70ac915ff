' Declares the controls of a Windows Forms window that combines numeric editors, drop-down
' buttons, spreadsheet grids, tab pages, labels, buttons and an embedded browser, together with a
' few fields for the form's state. The Dispose override frees the designer's component container
' first and then hands off to the base form's cleanup.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.TO.Invoice
Imports Solratra.Zalvaria.Jigyosyo.TO.Master
Imports Solratra.UI
Imports Solratra.U_Resource
Imports Solratra.U_IO
Imports Solratra.Zalvaria.Jigyosyo.U_Common
Imports FarPoint.Win.Spread

Imports MODULE_99_CMN
Imports Solratra.Zalvaria.Jigyosyo.U_Info
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.TO.Sender
Imports GrapeCity.Win.Editors
Imports System.Runtime.InteropServices

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TokuteiForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any Handles clause in the partial class bind to this control's events;
    ''' assigning another instance to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_THeader1 As System.Windows.Forms.Label
    Friend WithEvents inm_TokuteiKouhi3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_TokuteiKouhi2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_TokuteiKouhi1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' This is an ActiveX wrapper, so the form depends on COM interop and on the browser component
    ''' being registered on the machine.
    ''' </summary>
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tab_p_Tokutei As GrapeCity.Win.Containers.GcTabPage
    ''' <summary>
    ''' An FpSpread shows its data through sheets; the SheetView fields are the objects whose rows
    ''' and cells code reads and writes.
    ''' </summary>
    Friend WithEvents spr_ServiceList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_ServiceList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_Copy As System.Windows.Forms.Button
    Friend WithEvents inm_Days As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyou As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_Info As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents ctrl_Title As Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_THeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuNameHeader As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuNo As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuName2 As System.Windows.Forms.Label
    Friend WithEvents spr_TokuteiList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_TokuteiList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_ShikibetsuName As System.Windows.Forms.Label
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents grp_TokuteiChiryoList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuNoHeader As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents lbl_KinkyuTani As System.Windows.Forms.Label
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents btn_RowDelete As System.Windows.Forms.Button
    Friend WithEvents icmb_Syobyomei As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_SHeader1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Typed as OptionStyleInvoice, so only values of that enumeration or class can be stored here.
    ''' </summary>
    Private optionStyle As OptionStyleInvoice


    'モード
    Private currentMode As PageMode
    '状態を表すフラグ
    'ページの未保存の変更（同じモードで）
    Private detailList As IList

    '新規変更は、当ページ外（一覧ページなど）から渡されたモード変更

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is disposed even if disposing the components
        ' container throws.
        Try
            ' A false disposing means the call came from the finalizer, where other managed
            ' objects may already be finalized and must not be touched. Components stays Nothing
            ' when the designer created nothing that needs container-based disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases the window handle and disposes its child controls, so it has
            ' to run last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
