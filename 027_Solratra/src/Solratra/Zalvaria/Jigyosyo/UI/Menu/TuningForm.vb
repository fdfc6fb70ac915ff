Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' 最適化中画面. MenuForm shows it while the optimisation runs on a worker thread and closes it
''' after the thread has been joined; it only tells the user to wait.
''' </summary>
Public Class TuningForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        '通常のコンポーネント初期化
        InitializeComponent()

    End Sub

End Class
End Namespace
