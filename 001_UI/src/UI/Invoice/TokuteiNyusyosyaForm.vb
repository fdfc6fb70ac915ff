Imports B_Invoice_TO.Invoice
Imports B_Ledger_User_TO
Imports B_Master_TO
Imports B_Ledger_Office_TO
Imports B_Ledger_Insurance_TO
Imports B_Invoice
Imports B_Common
Imports B_Invoice_TO
Imports B_Ledger_Office
Imports B_Sender_TO

Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that event handlers in the partial class can attach
    ''' through Handles clauses. Friend makes them reachable from other code in this assembly.
    ''' </summary>
    Friend WithEvents lbl_GokeiHobetsu3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each field here is a WithEvents field, so assigning a new control instance to it detaches
    ''' any Handles-bound handlers from the old instance and attaches them to the new one;
    ''' reassigning a control at run time keeps its handlers wired.
    ''' </summary>
    Friend WithEvents lbl_GokeiHobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHobetsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo1 As System.Windows.Forms.Label
    Friend WithEvents lbl_HiyoGaku As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo5 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHnninFtnGk1 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHnninFtnGk2 As System.Windows.Forms.Label
    Friend WithEvents lbl_HokenSeikyu As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox is a container, so controls placed inside it are its children: hiding, disabling
    ''' or moving the group box applies to all of them at once.
    ''' </summary>
    Friend WithEvents grp_TNKSGoukei As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Line2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo4 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHnninFtnGk3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Line3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo6 As System.Windows.Forms.Label
    Friend WithEvents lbl_RiyosyaFtn As System.Windows.Forms.Label
    Friend WithEvents TitleControl1 As UI.TitleControl
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents btn_AutoCreate As System.Windows.Forms.Button
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    ''' <summary>
    ''' Like the other group boxes, this one takes its children along when it is hidden, disabled or
    ''' moved, which matters when changing which controls sit inside it.
    ''' </summary>
    Friend WithEvents grp_TNNyuryoku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ServiceName As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceCodeItem As System.Windows.Forms.Label
    Friend WithEvents lbl_KohiDaysuu As System.Windows.Forms.Label
    Friend WithEvents lbl_TeikyoDaysuu As System.Windows.Forms.Label
    Friend WithEvents lbl_FtnGendoGaku As System.Windows.Forms.Label
    Friend WithEvents lbl_HiyoTnk As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents lbl_HokenGaku As System.Windows.Forms.Label
    Friend WithEvents grp_TNIchiran As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents lbl_IchiranHobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IchiranHobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_IchiranHobetsu2 As System.Windows.Forms.Label
    Friend WithEvents btn_KingakuHosei As System.Windows.Forms.Button
    Friend WithEvents btn_RowDelete As System.Windows.Forms.Button
    ''' <summary>
    ''' These CustomControl.CustomNumber fields are declared like the standard controls, so they get
    ''' the same WithEvents handler wiring and Friend visibility.
    ''' </summary>
    Friend WithEvents inm_HiyoTnk As CustomControl.CustomNumber
    Friend WithEvents inm_FtnGendoGaku As CustomControl.CustomNumber
    Friend WithEvents inm_TeikyoDaysuu As CustomControl.CustomNumber
    Friend WithEvents inm_Kohi3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kohi2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kohi1 As CustomControl.CustomNumber
    Friend WithEvents inm_HiyoGaku As CustomControl.CustomNumber
    Friend WithEvents inm_HokenSeikyuGaku As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHobetsu3 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHnninFtnGk1 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHobetsu1 As CustomControl.CustomNumber
    Friend WithEvents inm_RiyosyaFtn As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHobetsu2 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHnninFtnGk3 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHnninFtnGk2 As CustomControl.CustomNumber
    ''' <summary>
    ''' Both grids are DataGridView controls declared WithEvents, so cell and selection events can
    ''' be handled with Handles clauses; the VScrollBar fields near the end of the class carry these
    ''' grids' names.
    ''' </summary>
    Friend WithEvents spr_ServiceList As System.Windows.Forms.DataGridView
    Friend WithEvents spr_TNIchiran As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Declaring a DataGridViewTextBoxColumn field does not attach it to a grid; a column appears
    ''' only after it is added to a grid's Columns collection, and the number in its name does not
    ''' show which grid it belongs to.
    ''' </summary>
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ToolStripMenuItem is a field with the same name as its type, so inside this class an
    ''' unqualified ToolStripMenuItem in an expression refers to the field; the declarations
    ''' therefore spell out System.Windows.Forms.ToolStripMenuItem in full.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inm_GokeiHnninFtnGk5 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHnninFtnGk4 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHobetsu6 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHobetsu5 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHobetsu4 As CustomControl.CustomNumber
    Friend WithEvents inm_GokeiHnninFtnGk6 As CustomControl.CustomNumber
    Friend WithEvents inm_RiyosyaFtn1 As CustomControl.CustomNumber
    Friend WithEvents inm_HokenSeikyuGaku1 As CustomControl.CustomNumber
    Friend WithEvents inm_HiyoGaku1 As CustomControl.CustomNumber
    Friend WithEvents inm_FtnGendoGaku1 As CustomControl.CustomNumber
    Friend WithEvents inm_TeikyoDaysuu1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kohi4 As CustomControl.CustomNumber
    Friend WithEvents inm_HiyoTnk1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kohi5 As CustomControl.CustomNumber
    Friend WithEvents inm_Kohi6 As CustomControl.CustomNumber
    ''' <summary>
    ''' Column1 to Column3 are declared apart from the other columns but follow the same rule: they
    ''' belong only to the grid whose Columns collection holds them.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem

#Region "Instance etc..."

    ''' <summary>
    ''' Unlike the Friend controls above, this field and the others in the region are Private, so
    ''' only this class, including its other partial parts, can read or set them, and each starts as
    ''' Nothing until it is assigned.
    ''' </summary>
    Private StyleInvoice As Business.Invoice.OptionStyleInvoice
    ''' <summary>
    ''' currentMode is typed as Invoice.PageMode, so it can hold only values of that type, and code
    ''' in this class can branch on it.
    ''' </summary>
    Private currentMode As Invoice.PageMode
    ''' <summary>
    ''' saveList is a non-generic IList, so its items come back as Object and must be cast before
    ''' their members can be used.
    ''' </summary>
    Private saveList As IList
    ''' <summary>
    ''' saveTotal is a single strongly typed object, unlike saveList, so its members can be used
    ''' without a cast once it has been assigned; until then, any member access throws a
    ''' NullReferenceException.
    ''' </summary>
    Private saveTotal As Business.Invoice.TO.SpecificImprisonedPerson
    ''' <summary>
    ''' These scroll bars are not declared WithEvents, so Handles clauses cannot attach to them;
    ''' their events must be wired with AddHandler, and the fields must be assigned before any
    ''' member is used.
    ''' </summary>
    Private spr_ServiceListVsBar As VScrollBar
    Private spr_TNIchiranVsBar As VScrollBar

#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when components.Dispose throws, so the base
        ' form and its child controls are still released.
        Try
            ' components stays Nothing when the designer created no component that needs a
            ' container, so this check avoids a NullReferenceException. When disposing is False,
            ' the call comes from the finalizer path and managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component that was added to it, such as
                ' non-visual components that are not in the form's Controls collection.
                components.Dispose()
            End If
        Finally
            ' disposing is passed through unchanged so the base Form knows whether managed objects
            ' may be touched; the base call releases the window handle and disposes the child
            ' controls in Controls, which the components container does not cover.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
