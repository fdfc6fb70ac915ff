Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI
''' <summary>
''' MDI子画面より、閉じるボタン押下処理を委譲されるメニュー画面が実装。
''' </summary>
Public Interface IMenuClosingHandler

    ''' <param name="e">ここでCancel=trueとすることで、MDI子画面は閉じない</param>
    Sub DoHandle(ByVal e As FormClosingEventArgs)

End Interface
End Namespace
