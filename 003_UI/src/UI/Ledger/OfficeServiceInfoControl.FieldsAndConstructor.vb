' Holds the field state of this partial user control, with every field shown given a starting
' value, and builds the designer layout when the control is constructed.
Option Explicit On
Option Strict On
Option Infer Off


Imports Business.Ledger.MOffice.TO

Namespace UI.Ledger
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    Private officeTypeCode As String = "" '事業所サービス種類コード
    Private officeKijyunhiyougakuFlag As Boolean = True '基準費用額適用
    ''' <summary>
    ''' Starts as a new instance, so reads before any later assignment do not meet Nothing.
    ''' </summary>
    Private foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = New OfficeServiceFoodResidentBaseCost() '通所系標準給食費用・居住費用
    Private state As EdittingState = EdittingState.Normal 'コントロールモード
    Private officeNo As String = "" '事業所パターン変更検知

    '基準費用額表を開くかどうか
    Private officeKijyunhiyougakuOpenFlag As Boolean = False
    Private strCommonInfo As CommonInfo = New CommonInfo()

    'Add 2014/03/04 給付対象者　#2582
    Private syoguKaizenkasanAri As Integer = 2

    ''' <summary>
    ''' InitializeComponent runs before any other setup, so designer-created child controls exist
    ''' first.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
End Class
End Namespace
