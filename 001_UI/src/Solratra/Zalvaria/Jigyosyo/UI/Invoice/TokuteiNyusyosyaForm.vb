' Holds the designer-managed half of a partial Windows Forms window: its labels, a grouped Spread
' grid and two buttons, plus private state for option data, an edit mode and a saved list with its
' total. Disposal releases the designer's component container before the base form cleans up.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports GrapeCity.Win.Editors
Imports FarPoint.Win.Spread
Imports Solratra.Zalvaria.Jigyosyo.Common.CommonSogo.TO
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Common.CommonSogo
Imports Solratra.Zalvaria.Jigyosyo.Business.CommonSogo
Imports GrapeCity.Win.Containers
Imports Solratra.Zalvaria.Jigyosyo.Common.ChohyoHakkou.Entity
Imports Solratra.Zalvaria.Jigyosyo.Common.ChohyoHakkou

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even when releasing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing is True), not
            ' from a finalizer; the null check skips forms whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that handlers elsewhere in this partial class can bind
    ''' to them with Handles clauses.
    ''' </summary>
    Friend WithEvents lbl_Hobetsu2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents lbl_HokenGaku As System.Windows.Forms.Label
    Friend WithEvents grp_TNIchiran As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents lbl_IchiranHobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IchiranHobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_IchiranHobetsu2 As System.Windows.Forms.Label
    Friend WithEvents spr_TNIchiran As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_TNIchiran_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_KingakuHosei As System.Windows.Forms.Button
    Friend WithEvents btn_RowDelete As System.Windows.Forms.Button

    ''' <summary>サービス提供年月等の情報</summary>
    Private StyleInvoice As OptionStyleInvoice

    ''' <summary>編集モード</summary>
    Private currentMode As PageMode

    ''' <summary>保存時のリスト</summary>
    Private saveList As IList
    ''' <summary>保存時の合計</summary>
    Private saveTotal As SpecificImprisonedPerson


End Class
End Namespace
