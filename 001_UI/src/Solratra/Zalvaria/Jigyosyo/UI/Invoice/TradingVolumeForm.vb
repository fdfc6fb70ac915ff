' Dialog that records which of two choice buttons the user pressed, for the caller to read through
' GetSelectedButton once ShowDialog returns; the back button closes the form without recording a
' choice.
Option Explicit On
Option Strict On

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    Public Class TradingVolumeForm

        Dim StyleInvoice As IStyleInvoice
        Dim isSelectKinkyu As Boolean = False
        Dim isSelectTokutei As Boolean = False

        Public Sub New()
            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Hides the base ShowDialog so that an exception raised while showing is reported through
        ''' MessageBoxViewer instead of propagating, and the caller then receives DialogResult.None.
        ''' </summary>
        Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
            Try
                Me.TabIndex = 0
                Return MyBase.ShowDialog(owner)
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
            Return DialogResult.None
        End Function

        Private Sub btn_Kinkyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kinkyu.Click
            ' The flags are never reset on this instance, so a press stays recorded if the same
            ' form is shown again.
            Me.isSelectKinkyu = True
        End Sub

        Private Sub btn_Tokutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tokutei.Click
            Me.isSelectTokutei = True
        End Sub

        Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' ユーザーが押したボタンを取得します。
        ''' </summary>
        ''' <returns>ボタン名</returns>
        Public Function GetSelectedButton() As String
            ' Kinkyu is checked first, so it wins if both buttons were pressed; Nothing means
            ' neither choice button was pressed.
            If Me.isSelectKinkyu Then
                Return "btn_Kinkyu"
            ElseIf Me.isSelectTokutei Then
                Return "btn_Tokutei"
            Else
                Return Nothing
            End If
        End Function

    End Class

End Namespace
