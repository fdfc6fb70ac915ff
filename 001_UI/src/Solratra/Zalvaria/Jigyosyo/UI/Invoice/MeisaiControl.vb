' Designer-side part of a Windows Forms user control that implements IInvoiceDataOperation,
' declaring its GrapeCity numeric editors, drop-down buttons, combo box and labels alongside
' private state fields. Dispose frees the designer's component container before passing control to
' the base class. The private fields hold an InvoiceObservable, an IStyleInvoice, the current
' PageMode, a DetailInfo with an edit flag and row number, two service master search conditions, a
' list and two Boolean flags.
Imports Solratra.Zalvaria.Jigyosyo.Business.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Insurance
Imports GrapeCity.Win.Editors
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.TO
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    ''' <summary>
    ''' 明細行入力をサポートするコントロール。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class MeisaiControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Finally block makes MyBase.Dispose run even when disposing the components
            ' container throws, so the control's own window handle and base resources are still
            ' released.
            Try
                ' Components are released only on an explicit Dispose, when disposing is True,
                ' because during finalization other managed objects may already be collected; the
                ' Nothing check covers a control whose designer created no container.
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
        ''' Every control field here is declared WithEvents, so any handler bound to it with a
        ''' Handles clause is detached from the old instance and attached to the new one each time
        ''' the field is assigned.
        ''' </summary>
        Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_CareRate As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
        ''' <summary>
        ''' These numbered editors are declared from 3 down to 1, but field declaration order has no
        ''' effect on layout or tab order, which come from the properties and the Controls
        ''' collection set on each control.
        ''' </summary>
        Friend WithEvents inm_PublicExpenseServiceUnitage3 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_PublicExpenseServiceUnitage2 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton15 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_PublicExpenseServiceUnitage1 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_IHeader4 As System.Windows.Forms.Label
        Friend WithEvents lbl_IComment1 As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents cmb_ShisetsuInsurance As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_Dummy As System.Windows.Forms.Label

#Region "定数              "
#End Region
#Region "フィールド        "

        ''' <summary>引きずり変数</summary>
        Private observable As InvoiceObservable

        ''' <summary>スタイル</summary>
        Private styleInvoice As IStyleInvoice

        ''' <summary>画面モード</summary>
        Private currentMode As PageMode

        ''' <summary>変更・削除時の編集対象オブジェクト</summary>
        Private editDetailInfo As DetailInfo

        ''' <summary>変更・削除時の編集中判定</summary>
        Private isEdit As Boolean

        ''' <summary>変更・削除時の編集対象明細行</summary>
        Private editeRowNo As Integer

        ''' <summary>登録後の次ページ遷移フラグ</summary>
        Private flgNext As Boolean

        ' ++++++ #2422 2012/02/29 START ------------------------------------------------------------
        ''' <summary>被保険者番号（給付管理票側）左2桁="76"の時に白塗り 2012/02/29 追加</summary>
        Private addressInsuranceNoFlag As Boolean
        ' ------------------------------------------------------------ #2422 2012/02/29 END  ++++++

        Private newSyoguksnList As System.Collections.IList

        ''' <summary>オプション検索条件</summary>
        Private optionCondition As Business.Master.TO.ServiceMasterOptionSearchCondition

        ''' <summary>サービスマスタ検索条件</summary>
        Private searchCondition As ServiceMasterSearchCondition

#End Region

    End Class

End Namespace
