' Progress window shown while conversion runs. All drawing happens in the picture box's Paint
' handler, so the message is redrawn every time the box repaints.
Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class ConvertForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        '通常のコンポーネント初期化
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' 描画処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub pctbox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pctbox.Paint

        Dim g As Graphics = e.Graphics
        ' The Using block disposes the pen, brushes and font after each paint, so repeated
        ' repaints do not pile up GDI objects.
        Using pen As New Pen(Color.RoyalBlue, 10), _
              brush As New System.Drawing.SolidBrush(Color.LightBlue), _
              textFont As New Font(FontFamily.GenericSansSerif, 10), _
              textBrush As New SolidBrush(Color.Black)
            g.DrawRectangle(pen, 0, 0, 220, 70)
            ' The 10-pixel pen is centered on the outline and covers 5 pixels inward, so filling 5
            ' to 215 by 5 to 65 exactly meets the inner edge of the 220 by 70 border.
            g.FillRectangle(brush, 5, 5, 210, 60)
            g.DrawString("コンバート中です。", _
                         textFont, _
                         textBrush, _
                         10, 15)
            g.DrawString("しばらくお待ちください。", _
                         textFont, _
                         textBrush, _
                         10, 35)
        End Using

    End Sub

End Class
End Namespace
