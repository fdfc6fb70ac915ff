' Declares, as fields, the controls that make up a Windows Forms user control: GrapeCity text,
' number, date and combo editors, FarPoint spread grids, a toolbar, group boxes, labels, a tab
' control and an embedded web browser. The class is partial and marked designer-generated, so
' these fields and the Dispose override sit beside the control's behaviour in other parts of the
' same class, which also carry the IMenuClosingHandler implementation. Every field is Friend
' WithEvents, so handlers declared with Handles clauses anywhere in the class attach to whichever
' instance the field currently holds. Disposal releases the designer's component container before
' the base control tears down.
Option Strict On

Imports System.ComponentModel
Imports Solratra.Zalvaria.U_Common.UI
Imports Solratra.Zalvaria.U_Info.Common
Imports B_Reexamination_TO

Namespace UI.Reexamination
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaishinsaControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees MyBase.Dispose still runs if releasing the container throws,
        ' so the underlying window and child controls are not left alive.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects may already be collected, so the container is touched only on an explicit
            ' Dispose; it is also Nothing when no components were added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal runs last and also disposes the child controls in the Controls
            ' collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one unhooks Handles-clause
    ''' handlers from the old instance and hooks them to the new one; assigning Nothing just
    ''' detaches them.
    ''' </summary>
    Friend WithEvents ied_InsuredNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_InsuranceNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' Toolbar buttons are fields separate from the toolbar; clicks arrive through the ToolBar's
    ''' ButtonClick event, so a handler tells buttons apart by comparing the clicked button against
    ''' these fields.
    ''' </summary>
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ied_UserName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_TitleRequestUnitage As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleRequestReason As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleRequestTargetItem As System.Windows.Forms.Label
    Friend WithEvents icmb_RequestTargetItem As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_TitleUserName As System.Windows.Forms.Label
    ''' <summary>
    ''' AxWebBrowser is an ActiveX wrapper around the browser COM control, so it needs that control
    ''' registered at run time and must be created on an STA thread.
    ''' </summary>
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents lbl_TitleExaminationYM As System.Windows.Forms.Label
    Friend WithEvents tab_Information As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tab_p2_UnitageNotification As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents icmb_ExaminationYM As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' Each FpSpread is paired with a SheetView field; cell data and formatting live on the sheet,
    ''' while the FpSpread is the visible control hosting it.
    ''' </summary>
    Friend WithEvents spr_UnitageNotification As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_UnitageNotification_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_FixationUnitage As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ClaimUnitage As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_RequestUnitage As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents idt_ServiceYM As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Fixation As System.Windows.Forms.Button
    Friend WithEvents grp_Reexamination1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TitleInsuredNo As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleInsuranceNo As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleServiceYM As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ExplanationFixationUnitage As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleFixationUnitage As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleClaimUnitage As System.Windows.Forms.Label
    Friend WithEvents icmb_RequestReason As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents grp_ReexaminationList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TitleRegistrationNumber As System.Windows.Forms.Label
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents spr_Reexamination As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Reexamination_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grp_Reexamination2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TitleServiceKind As System.Windows.Forms.Label
    Friend WithEvents icmb_ServiceKind As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_TitleServiceItem As System.Windows.Forms.Label
    Friend WithEvents icmb_ServiceItem As GrapeCity.Win.Editors.GcComboBox
    ''' <summary>
    ''' ListColumn fields define columns of a GcComboBox drop-down list, letting one list row show
    ''' more than one value.
    ''' </summary>
    Friend WithEvents lcolServiceName As GrapeCity.Win.Editors.ListColumn
    Friend WithEvents lcolServiceItemCode As GrapeCity.Win.Editors.ListColumn
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton

End Class
End Namespace
