' Declares the designer-managed half of a Windows Forms form: the Dispose override, the control
' fields, and a few private fields that hold the form's state. The control fields cover labels,
' navigation and action buttons, group boxes, a panel and a GrapeCity container. They also cover
' GrapeCity text, date and number editors, each declared beside a DropDownButton, plus a
' GcDateTimeValidator. The state fields hold an option style, default and saved
' RecuperationEmergency objects, a page mode, a saved detail list and a Long ceiling of 999999 for
' a running total.
Option Explicit On

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Containers
Imports Solratra.Zalvaria.Jigyosyo.Common
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the base
        ' form still releases its window handle and resources.
        Try
            ' Child components are released only on an explicit Dispose call (disposing True),
            ' because on the finalizer path other managed objects may already be collected. The
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through keeps the base class on the same explicit-or-finalizer
            ' path as this override.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any code in the assembly reach these controls directly and lets
    ''' handlers bind to their events with Handles clauses.
    ''' </summary>
    Friend WithEvents lbl_TotalPage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_DeletePage As System.Windows.Forms.Button
    Friend WithEvents btn_BeforePage As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_CurrentPage As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As TitleControl
    ''' <summary>
    ''' The DropDownButton numbers do not follow the editor suffixes: ied_Tekiyo6 sits beside
    ''' DropDownButton9 and idt_CDate2 beside DropDownButton27. Match a button to its editor by
    ''' where it is declared, not by its number.
    ''' </summary>
    Friend WithEvents ied_Tekiyo6 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo7 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo5 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo4 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo3 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Syoubyou3 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_CDate2 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton27 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Syoubyou2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Syoubyou1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_CDate1 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton26 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_TMedical As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton25 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_OMedical As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton24 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_TDate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton30 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ODate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton29 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_CDate3 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton28 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Button1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_AddPage As System.Windows.Forms.Button
    Friend WithEvents grp_Button2 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_NextPage As System.Windows.Forms.Button
    Friend WithEvents grp_button3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents pnl_Page As System.Windows.Forms.Panel
    Friend WithEvents grp_Code As System.Windows.Forms.GroupBox
    Friend WithEvents icn_TekiyouScroll As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents lbl_IHaeder6 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHaeder4 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHaeder2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHaeder5 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHaeder3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHaeder1 As System.Windows.Forms.Label
    Friend WithEvents grp_Other As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_OHaeder4 As System.Windows.Forms.Label
    Friend WithEvents lbl_OHaeder2 As System.Windows.Forms.Label
    Friend WithEvents lbl_OHaeder3 As System.Windows.Forms.Label
    Friend WithEvents lbl_OHaeder1 As System.Windows.Forms.Label
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator

    '============================================================================
    ' (static)Setup()対応クラスメンバ
    '============================================================================

    'オプション設定の前提条件
    Private styleInvoice As OptionStyleInvoice

    'モジュールレベルメンバ（参照渡しとなるため注意）
    Private defaultRecuperation As RecuperationEmergency
    ''' <summary>
    ''' None of these fields is Shared, so each form instance keeps its own mode, default object and
    ''' saved data.
    ''' </summary>
    Private currentMode As PageMode

    '編集・参照モードのときにデータを格納する
    Private saveRecuperation As RecuperationEmergency
    ''' <summary>
    ''' IList is non-generic, so every element comes back as Object and must be cast when read. The
    ''' field stays Nothing until something assigns it.
    ''' </summary>
    Private saveDetailList As IList

    '起動時のカレントページインデックス

    '累計金額最大値
    Private Const TreatmentTotalMax As Long = 999999

    '取消ボタンフラグ(true:取消,false:解除)

End Class
End Namespace
