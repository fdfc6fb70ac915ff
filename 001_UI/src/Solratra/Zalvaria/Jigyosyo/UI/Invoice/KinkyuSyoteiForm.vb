' Declares a Windows Forms form whose fields are labels, page-navigation buttons (add, delete,
' previous, next, confirm, back), GrapeCity text, date and number editors with drop-down buttons,
' group boxes, a container and a date validator. Dispose releases the designer's component
' container and then always hands off to the base Form so the window and child controls are
' released too. Private fields hold a display style, a default record, the current page mode, and
' saved copies of a record and a detail list. A six-digit constant caps a treatment total.
Imports Solratra.Zalvaria.Jigyosyo.Common.MsgUtil
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
'''     緊急時訪問看護加算・診療報酬請求書内訳書(緊急時訪問看護加算)
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base disposal still runs even when disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True)
            ' and only if the container was ever created, so a finalizer call (disposing False) or
            ' a Nothing container skips this step.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base Form disposal releases the window handle and child controls; placing it in
            ' Finally means those are freed on every path out of this method.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Heading and page-counter labels; lbl_CurrentPage and lbl_TotalPage are separate so each
    ''' number can be set on its own.
    ''' </summary>
    Friend WithEvents lbl_Head As System.Windows.Forms.Label
    Friend WithEvents lbl_TotalPage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Page buttons that add, delete and move between pages; btn_Kakutei and btn_Back are separate
    ''' buttons declared with them.
    ''' </summary>
    Friend WithEvents btn_DeletePage As System.Windows.Forms.Button
    Friend WithEvents btn_BeforePage As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_CurrentPage As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As TitleControl
    ''' <summary>
    ''' Every GcTextBox, GcDateTime and GcNumber below is declared directly before a DropDownButton,
    ''' and the buttons' numbers do not follow the editors' numbers, for example ied_Tekiyo6 sits
    ''' next to DropDownButton9. Use the names to tell them apart, not the digits.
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
    ''' <summary>
    ''' Three text editors and three date editors for the first block, declared in interleaved
    ''' text/date order rather than grouped by kind.
    ''' </summary>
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
    ''' <summary>
    ''' Numeric editors; GcNumber holds a number rather than free text, unlike the GcTextBox fields
    ''' around it.
    ''' </summary>
    Friend WithEvents inm_TDate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton30 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ODate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton29 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_CDate3 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton28 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' Each navigation button gets its own group box, so the groups can be laid out or shown
    ''' independently.
    ''' </summary>
    Friend WithEvents grp_Button1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_AddPage As System.Windows.Forms.Button
    Friend WithEvents grp_Button2 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_NextPage As System.Windows.Forms.Button
    Friend WithEvents grp_button3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents pnl_Page As System.Windows.Forms.Panel
    Friend WithEvents grp_Code As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GrapeCity container that other editors can be placed inside.
    ''' </summary>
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
    ''' <summary>
    ''' GrapeCity date-time validator component declared alongside the date editors.
    ''' </summary>
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents grp_KinkyuSyotei As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_SyoteiSum As System.Windows.Forms.Label
    Friend WithEvents lbl_KSComment2 As System.Windows.Forms.Label
    Friend WithEvents lbl_KSComment1 As System.Windows.Forms.Label
    Friend WithEvents lbl_ShoteDays As System.Windows.Forms.Label
    Friend WithEvents lbl_SyoteTani As System.Windows.Forms.Label
    Friend WithEvents lbl_KSHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_KSHeader1 As System.Windows.Forms.Label
    Friend WithEvents grp_SyoteiInfo As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Second block of three text editors and three date editors with its own header labels
    ''' (lbl_ISHaeder1 to 6), in the same interleaved order as the first block.
    ''' </summary>
    Friend WithEvents idt_ShoteCDate3 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton39 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_ShoteSyoubyou3 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton40 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_ShoteCDate2 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton41 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_ShoteSyoubyou2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton42 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_ShoteCDate1 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton43 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_ShoteSyoubyou1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton44 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ISHaeder6 As System.Windows.Forms.Label
    Friend WithEvents lbl_ISHaeder4 As System.Windows.Forms.Label
    Friend WithEvents lbl_ISHaeder2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ISHaeder5 As System.Windows.Forms.Label
    Friend WithEvents lbl_ISHaeder3 As System.Windows.Forms.Label
    Friend WithEvents lbl_ISHaeder1 As System.Windows.Forms.Label

#Region " フィールド "

    ''' <summary>
    ''' Starts as Nothing; any member access before it is assigned throws NullReferenceException.
    ''' </summary>
    Private styleInvoice As OptionStyleInvoice

    '緊急時訪問看護加算・診療報酬請求書内訳書情報TO
    Dim defaultRecuperation As RecuperationEmergencySyotei

    '表示・登録モード
    Private currentMode As PageMode

    '変更前に使用する
    Private saveRecuperation As RecuperationEmergencySyotei
    ''' <summary>
    ''' Non-generic IList, so its items come back as Object and must be cast to their real type when
    ''' read.
    ''' </summary>
    Private saveDetailList As IList

    '現在のdataIndex

    '処置料総計
    Private Const TreatmentTotalMax As Long = 999999

    '以下Event発生抑止用

#End Region

End Class
End Namespace
