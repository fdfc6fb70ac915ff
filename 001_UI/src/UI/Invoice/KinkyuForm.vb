' Declares a Windows Forms class's child controls and private state, and frees its component
' container when the form is disposed. The Friend WithEvents fields let Handles clauses in this
' partial class bind to the labels, buttons, group boxes, menu items and CustomControl input
' fields. Five private fields hold per-instance state, and a constant caps an amount at 999999.
' Dispose releases the container first and then always passes control to the base form.
Imports Business.Invoice.TO
Imports Business.Common.ApplicationConst
Imports Business
Imports Business.Common
Imports CustomControl

Namespace UI.Invoice

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class KinkyuForm
        Inherits System.Windows.Forms.Form

        'Windows フォーム デザイナーで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' WithEvents lets a method attach to these controls' events through a Handles clause, and
        ''' the handler is re-attached automatically whenever the field is assigned a new control
        ''' instance.
        ''' </summary>
        Friend WithEvents lbl_Head As System.Windows.Forms.Label
        Friend WithEvents lbl_TotalPage As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents btn_DeletePage As System.Windows.Forms.Button
        Friend WithEvents btn_BeforePage As System.Windows.Forms.Button
        Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
        Friend WithEvents lbl_CurrentPage As System.Windows.Forms.Label
        Friend WithEvents ctrl_Title As TitleControl
        Friend WithEvents grp_Button1 As System.Windows.Forms.GroupBox
        Friend WithEvents btn_AddPage As System.Windows.Forms.Button
        Friend WithEvents grp_Button2 As System.Windows.Forms.GroupBox
        Friend WithEvents btn_NextPage As System.Windows.Forms.Button
        Friend WithEvents grp_button3 As System.Windows.Forms.GroupBox
        Friend WithEvents btn_Back As System.Windows.Forms.Button
        Friend WithEvents grp_Code As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_IHaeder5 As System.Windows.Forms.Label
        Friend WithEvents lbl_IHaeder3 As System.Windows.Forms.Label
        Friend WithEvents lbl_IHaeder1 As System.Windows.Forms.Label
        Friend WithEvents grp_Other As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_OHaeder4 As System.Windows.Forms.Label
        Friend WithEvents lbl_OHaeder2 As System.Windows.Forms.Label
        Friend WithEvents lbl_OHaeder3 As System.Windows.Forms.Label
        Friend WithEvents lbl_OHaeder1 As System.Windows.Forms.Label
        Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
        Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
        Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents grp_Kinkyu As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_KinkyuSum As System.Windows.Forms.Label
        Friend WithEvents lbl_KComment2 As System.Windows.Forms.Label
        Friend WithEvents lbl_KComment1 As System.Windows.Forms.Label
        Friend WithEvents lbl_KinkyuDays As System.Windows.Forms.Label
        Friend WithEvents lbl_KinkyuTani As System.Windows.Forms.Label
        Friend WithEvents lbl_KHeader2 As System.Windows.Forms.Label
        Friend WithEvents lbl_KHeader1 As System.Windows.Forms.Label
        ''' <summary>
        ''' The numbered inputs come from the CustomControl library; within each series, declaration
        ''' order has no effect on where a control sits or its tab order, since those come from
        ''' properties set on each control.
        ''' </summary>
        Friend WithEvents inm_Tokutei1 As CustomNumber
        Friend WithEvents inm_Tokutei5 As CustomNumber
        Friend WithEvents inm_Tokutei4 As CustomNumber
        Friend WithEvents inm_Tokutei3 As CustomNumber
        Friend WithEvents inm_Tokutei2 As CustomNumber
        Friend WithEvents inm_TokuteiKouhi1 As CustomNumber
        Friend WithEvents inm_TokuteiKouhi3 As CustomNumber
        Friend WithEvents inm_TokuteiKouhi2 As CustomNumber
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents ied_Syoubyou1 As CustomTextBox
        Friend WithEvents ied_Syoubyou2 As CustomTextBox
        Friend WithEvents ied_Syoubyou3 As CustomTextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents idt_CDate3 As CustomDateTime
        Friend WithEvents idt_CDate2 As CustomDateTime
        Friend WithEvents idt_CDate1 As CustomDateTime
        Friend WithEvents ied_TMedical As CustomTextBox
        Friend WithEvents ied_OMedical As CustomTextBox
        Friend WithEvents inm_TDate As CustomNumber
        Friend WithEvents inm_ODate As CustomNumber
        ''' <summary>
        ''' All twenty ied_Tekiyo fields, numbered 1 to 20, are declared; their order here is not
        ''' numeric and carries no meaning.
        ''' </summary>
        Friend WithEvents ied_Tekiyo20 As CustomTextBox
        Friend WithEvents ied_Tekiyo19 As CustomTextBox
        Friend WithEvents ied_Tekiyo13 As CustomTextBox
        Friend WithEvents ied_Tekiyo18 As CustomTextBox
        Friend WithEvents ied_Tekiyo9 As CustomTextBox
        Friend WithEvents ied_Tekiyo17 As CustomTextBox
        Friend WithEvents ied_Tekiyo12 As CustomTextBox
        Friend WithEvents ied_Tekiyo16 As CustomTextBox
        Friend WithEvents ied_Tekiyo6 As CustomTextBox
        Friend WithEvents ied_Tekiyo15 As CustomTextBox
        Friend WithEvents ied_Tekiyo11 As CustomTextBox
        Friend WithEvents ied_Tekiyo14 As CustomTextBox
        Friend WithEvents ied_Tekiyo8 As CustomTextBox
        Friend WithEvents ied_Tekiyo10 As CustomTextBox
        Friend WithEvents ied_Tekiyo5 As CustomTextBox
        Friend WithEvents ied_Tekiyo7 As CustomTextBox
        Friend WithEvents ied_Tekiyo4 As CustomTextBox
        Friend WithEvents ied_Tekiyo3 As CustomTextBox
        Friend WithEvents ied_Tekiyo2 As CustomTextBox
        Friend WithEvents ied_Tekiyo1 As CustomTextBox
        Friend WithEvents icn_TekiyouScroll As System.Windows.Forms.Panel
        Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem

#Region "メンバ定数"

        ''' <summary>
        ''' Per-instance state, so two open instances of this form never share these values.
        ''' </summary>
        Private styleInvoice As Business.Invoice.OptionStyleInvoice

        ''' <summary>
        ''' Has the same type as saveRecuperation, so one instance can hold two separate
        ''' RecuperationEmergency objects side by side.
        ''' </summary>
        Private defaultRecuperation As RecuperationEmergency

        ''' <summary>
        ''' Holds a PageMode value; until assigned it has that type's default value.
        ''' </summary>
        Private currentMode As PageMode

        Private saveRecuperation As RecuperationEmergency

        ''' <summary>
        ''' A non-generic IList, so its items come back as Object and must be cast when read.
        ''' </summary>
        Private saveDetailList As IList

        ''' <summary>上限金額</summary>
        Private Const TreatmentTotalMax As Long = 999999

#End Region

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally makes sure the base form is disposed even if components.Dispose throws.
            Try
                ' Only when disposing is True, meaning Dispose was called explicitly rather than
                ' from a finalizer, is the container freed; components stays Nothing if no
                ' component ever needed a container, and the IsNot check covers that case.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                ' Passing disposing through lets the base Form free its own window handle and
                ' child controls on both the explicit and the finalizer path.
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class

End Namespace
