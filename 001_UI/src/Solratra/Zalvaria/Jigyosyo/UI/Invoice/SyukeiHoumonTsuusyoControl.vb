' Declares a Windows Forms user control that implements IInvoiceDataOperation. It holds GrapeCity
' number editors and a combo box, each with its own drop-down button, plus a label, a group box
' and a button. Private fields keep the page and mode state, the invoice lists and a ProcessTotal
' table. Dispose releases the designer's component container before handing off to the base
' control.
Imports Solratra.Zalvaria.Jigyosyo.Utility
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class SyukeiHoumonTsuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        'UserControl1 はコンポーネント デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Each GcNumber or GcComboBox editor is declared right before the DropDownButton that goes
        ''' with it.
        ''' </summary>
        Friend WithEvents inm_Kouhi1_KasanTani As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Hoken_KasanTani As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton15 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label
        Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
        Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button

        Private styleInvoice As Business.Invoice.IStyleInvoice
        Private maxPage As Integer
        Private currentMode As PageMode

        '区分支給限度基準額情報
        Private totalInfoList As IList
        '明細情報
        Private detailInfoList As IList
        'マスタ情報
        Private masterInfoList As IList
        '他に該当する支給限度基準額がなかった区分
        '費用関連項目の集計テーブル
        Private tableProcessTotal As ProcessTotal()
        '現在選択されているページのインデックス
        ''合計時の丸め額計算用定数
        Private Const constCircle As String = "○"
        ''最後のサービス行に移動はFalse
        ''サービス区分切り替えメッセージ通知はTrue
        '初期化フラグ（サービス種類デフォルト設定用）

        Private insuranceTotalMoney As Long

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Finally makes MyBase.Dispose run even when components.Dispose throws.
            Try
                ' When disposing is False the call comes from the finalizer, so components must
                ' not be touched. Components stays Nothing if the designer added none.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class

End Namespace
