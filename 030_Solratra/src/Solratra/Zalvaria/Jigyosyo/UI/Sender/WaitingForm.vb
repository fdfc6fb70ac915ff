' Shows a small waiting window whose two message lines are drawn by hand on a picture box.
' Show(line1, line2) stores the lines in fields and then displays the form. The picture box's
' Paint handler reads those fields on every repaint, so the text must be set through this overload
' before showing.
Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    ''' <summary>
    ''' 読込処理中の待機用画面です。
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class WaitingForm
        Inherits Form

        ''' <summary>
        ''' Both lines are empty by default, so a plain Show paints the frame with no text.
        ''' </summary>
        Private messageLine1 As String = String.Empty
        Private messageLine2 As String = String.Empty


        Public Sub New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' 処理中ボックスを表示します（文言の設定有り）
        ''' </summary>
        ''' <param name="messageLine1"></param>
        ''' <param name="messageLine2"></param>
        ''' <remarks></remarks>
        Public Overloads Sub Show(ByVal messageLine1 As String, ByVal messageLine2 As String)
            Me.messageLine1 = messageLine1
            Me.messageLine2 = messageLine2
            MyBase.Show()
        End Sub

        ''' <summary>
        ''' メッセージの再描画
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub pctbox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pctbox.Paint
            Dim g As Graphics = e.Graphics
            Dim pen As New Pen(Color.RoyalBlue, 10)
            Dim fillColor As New SolidBrush(Color.LightBlue)
            ' The 10-pixel pen is centred on the 220x70 outline, and the 210x60 fill starting at
            ' 5,5 covers the area inside it.
            g.DrawRectangle(pen, 0, 0, 220, 70)
            g.FillRectangle(fillColor, 5, 5, 210, 60)
            Dim msgFont As New Font("ＭＳ ゴシック", 11, FontStyle.Regular, GraphicsUnit.Point, 128)
            g.DrawString(messageLine1, msgFont, Brushes.Black, 10, 15)
            g.DrawString(messageLine2, msgFont, Brushes.Black, 10, 35)
            ' The font, brush and pen are created on each paint, so each is disposed here.
            msgFont.Dispose()
            fillColor.Dispose()
            pen.Dispose()
        End Sub

    End Class

End Namespace
