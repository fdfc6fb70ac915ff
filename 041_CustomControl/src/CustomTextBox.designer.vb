<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomTextBox
	Inherits System.Windows.Forms.TextBox

	'コンポーネント デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub

	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'変更するには、Windows フォーム デザイナーを使用してください。  
	'コード エディターを使って変更しないでください。
	'
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
	End Sub

End Class
