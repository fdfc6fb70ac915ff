' Shows a waiting window whose two text lines, stored by Show, are drawn over a framed light blue
' box whenever the picture box repaints.
Namespace UI.Sender
Public Class WaitingForm

    Private messageLine1 As String = String.Empty
    Private messageLine2 As String = String.Empty

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' The text is stored before the base Show, so the first paint already has these lines.
    ''' </summary>
    Public Overloads Sub Show(ByVal messageLine1 As String, ByVal messageLine2 As String)
        Me.messageLine1 = messageLine1
        Me.messageLine2 = messageLine2

        MyBase.Show()
    End Sub

    Private Sub pctbox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pctbox.Paint

        Dim g As Graphics = e.Graphics

        '描画のためのPenオブジェクトを作成
        Dim p As New Pen(Color.RoyalBlue, 10)
        Dim b As New SolidBrush(Color.LightBlue)
        '四角形を描く
        g.DrawRectangle(p, 0, 0, 220, 70)
        ' The 10-pixel pen is centered on the border, so this 5-pixel inset fill meets its inner
        ' edge.
        g.FillRectangle(b, 5, 5, 210, 60)

        'テキスト
        Dim f As New Font("ＭＳ ゴシック", 11, FontStyle.Regular, GraphicsUnit.Point, 128)
        g.DrawString(Me.messageLine1, f, Brushes.Black, 10, 15)
        g.DrawString(Me.messageLine2, f, Brushes.Black, 10, 35)
        ' These objects are created on every paint, so each one is disposed here.
        f.Dispose()
        b.Dispose()
        p.Dispose()
    End Sub
End Class
End Namespace
