' Partial Windows Forms user control for a user's service information. This part holds disposal,
' private editing and formatting state, and a constructor that builds the designer layout.
Imports Solratra.Common
Imports Solratra.Common.Util.CheckCharacters
Imports Solratra.Common.Util.Converter
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Resource

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class UserServiceInfoControl
        Inherits System.Windows.Forms.UserControl

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                ' Components are released only on an explicit Dispose call, when disposing is
                ' True.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                ' Finally makes the base disposal run even if disposing the components throws.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナーで必要です。

        Private currentUser As User

        Private editting As Boolean = False
        ''' <summary>
        ''' Formats numbers with thousands separators and no decimals, so 1234567 becomes
        ''' "1,234,567".
        ''' </summary>
        Private Const FormatPattern As String = "#,##0"

        Private Const InitialSNengetsu As String = "平成__年__月"
        ''' <summary>
        ''' One support form is created per control instance, when the fields initialize.
        ''' </summary>
        Private serviceSupportForm As New UserServiceSupportForm

        Private Const InitialENengetsu As String = "平成__年__月"

        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
