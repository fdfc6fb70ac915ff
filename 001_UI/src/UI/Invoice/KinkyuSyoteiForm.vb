' Declares the designer-managed side of a Windows Forms form: the control fields it lays out, a
' Dispose override that releases the designer's component container, and a few private fields for
' working state and one limit. The controls sit in group boxes as labels, date pickers, text boxes
' and number inputs, with a menu strip above them. The private fields are shared by every member
' of the class and are never set by designer code.
Imports Business.Invoice
Imports Business.Invoice.TO
Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's own cleanup still runs even if disposing
        ' the components throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True), not
            ' during finalization, and only if the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses attach to these controls' events. Assigning a new
    ''' control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents grp_Kinkyu As GroupBox
    Friend WithEvents lbl_KinkyuSum As Label
    Friend WithEvents lbl_KComment2 As Label
    Friend WithEvents lbl_KComment1 As Label
    Friend WithEvents lbl_KinkyuDays As Label
    Friend WithEvents lbl_KinkyuTani As Label
    Friend WithEvents lbl_KHeader2 As Label
    Friend WithEvents lbl_KHeader1 As Label
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents grp_Info As GroupBox
    Friend WithEvents grp_KinkyuSyotei As GroupBox
    Friend WithEvents lbl_SyoteiSum As Label
    Friend WithEvents lbl_KSComment2 As Label
    Friend WithEvents lbl_KSComment1 As Label
    Friend WithEvents lbl_ShoteDays As Label
    Friend WithEvents lbl_SyoteTani As Label
    Friend WithEvents lbl_KSHeader2 As Label
    Friend WithEvents lbl_KSHeader1 As Label
    Friend WithEvents grp_SyoteiInfo As GroupBox
    Friend WithEvents lbl_ISHaeder5 As Label
    Friend WithEvents lbl_ISHaeder3 As Label
    Friend WithEvents lbl_ISHaeder1 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Most input kinds come in numbered sets of three. The inm_Tokutei inputs run to five, so a
    ''' new row needs a matching field in each set.
    ''' </summary>
    Friend WithEvents idt_ShoteCDate3 As CustomControl.CustomDateTime
    Friend WithEvents idt_ShoteCDate2 As CustomControl.CustomDateTime
    Friend WithEvents ied_ShoteSyoubyou1 As CustomControl.CustomTextBox
    Friend WithEvents idt_ShoteCDate1 As CustomControl.CustomDateTime
    Friend WithEvents ied_ShoteSyoubyou2 As CustomControl.CustomTextBox
    Friend WithEvents ied_ShoteSyoubyou3 As CustomControl.CustomTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ied_Syoubyou3 As CustomControl.CustomTextBox
    Friend WithEvents idt_CDate3 As CustomControl.CustomDateTime
    Friend WithEvents ied_Syoubyou2 As CustomControl.CustomTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents idt_CDate1 As CustomControl.CustomDateTime
    Friend WithEvents Label7 As Label
    Friend WithEvents ied_Syoubyou1 As CustomControl.CustomTextBox
    Friend WithEvents idt_CDate2 As CustomControl.CustomDateTime
    Friend WithEvents Label8 As Label
    Friend WithEvents inm_TokuteiKouhi3 As CustomControl.CustomNumber
    Friend WithEvents inm_TokuteiKouhi2 As CustomControl.CustomNumber
    Friend WithEvents inm_TokuteiKouhi1 As CustomControl.CustomNumber
    Friend WithEvents inm_Tokutei5 As CustomControl.CustomNumber
    Friend WithEvents inm_Tokutei4 As CustomControl.CustomNumber
    Friend WithEvents inm_Tokutei3 As CustomControl.CustomNumber
    Friend WithEvents inm_Tokutei2 As CustomControl.CustomNumber
    Friend WithEvents inm_Tokutei1 As CustomControl.CustomNumber
    Friend WithEvents mnu_Manual As ToolStripMenuItem

    Private styleInvoice As OptionStyleInvoice
    Private defaultRecuperation As RecuperationEmergencySyotei
    Private currentMode As PageMode
    Private saveRecuperation As RecuperationEmergencySyotei
    ''' <summary>
    ''' This is a non-generic IList, so its items come back as Object and must be cast before use.
    ''' </summary>
    Private saveDetailList As IList

    ''' <summary>
    ''' The limit is a Long constant fixed at compile time. Comparing it with an Integer total
    ''' widens that total instead of overflowing.
    ''' </summary>
    Private Const TreatmentTotalMax As Long = 999999

End Class
End Namespace
