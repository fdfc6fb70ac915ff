' Shows a fixed panel telling the user that data is being fetched and asking them to wait. The
' panel is drawn directly in the picture box's Paint handler, so it is redrawn every time the box
' repaints.
Namespace UI.Invoice
Public Class WaitingForm

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() を呼び出した後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' ペイント操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub pctbox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
                pctbox.Paint

        Dim gpc As System.Drawing.Graphics = e.Graphics  '描画対象オブジェクト

        Dim pen As New Pen(Color.RoyalBlue, 10)                 '太さ10
        Dim bru As New SolidBrush(Color.LightBlue)             '塗りつぶし

        ' The 10-wide pen straddles the 220x70 outline, reaching 5 inside it. The fill is
        ' therefore inset by 5 and sized 210x60 so it meets the border's inner edge.
        gpc.DrawRectangle(pen, 0, 0, 220, 70)
        gpc.FillRectangle(bru, 5, 5, 210, 60)

        Dim font As New Font("ＭＳ ゴシック", 11, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))

        gpc.DrawString("データ取得中です。", font, Brushes.Black, 10, 15)
        gpc.DrawString("しばらくお待ちください。", font, Brushes.Black, 10, 35)

        font.Dispose()
        bru.Dispose()
        pen.Dispose()

    End Sub

End Class
End Namespace
