' Shows modal message boxes in two ways. The ShowDialog overloads take their text, title, buttons,
' icon and default button from a message definition looked up by code, with optional values
' substituted into it. The Show*Dialog methods instead show an exception's Message under a fixed
' Japanese title and a fixed button and icon set. Every method returns the DialogResult from
' MessageBox.Show, which tells the caller which button closed the box.
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI
    ''' <summary>
    ''' MessageBoxメッセージを表示
    ''' </summary>
    Public Class MessageBoxViewer

        ''' <summary>
        ''' Messageを返却(定義ファイルのコードに対応する)
        ''' </summary>
        ''' <param name="code">コード</param>
        Public Shared Function ShowDialog(ByVal code As String) As DialogResult

            ' Looks up the message definition for the code through the resource object returned by
            ' GetInstance, with no substitution values.
            Dim msg As UIMessage = UIMessageResource.GetInstance().GetUIMessage(code)

            ' Every part of the box comes from the definition, so changing how this box looks
            ' means changing the definition, not this call.
            Return MessageBox.Show(msg.GetMessage(), msg.GetTitle(), msg.GetButtons(), msg.GetIcon(), msg.GetDefaultButton())

        End Function

        ''' <summary>
        ''' Messageを返却(定義ファイルのコードに対応する)
        ''' </summary>
        ''' <param name="code">コード</param>
        ''' <param name="params">ダイアログ内に差し込む文字「{0}」「{1}」の部分</param>
        Public Shared Function ShowDialog(ByVal code As String, ByVal ParamArray params As String()) As DialogResult

            ' Under VB overload rules, a call with only a code binds to the overload above, so
            ' this one runs only when at least one value, or an explicit array, is passed.
            Dim msg As UIMessage = UIMessageResource.GetInstance().GetUIMessage(code, params)

            ' The values in params fill the {0}, {1} placeholders before the text reaches this
            ' call.
            Return MessageBox.Show(msg.GetMessage(), msg.GetTitle(), msg.GetButtons(), msg.GetIcon(), msg.GetDefaultButton())

        End Function

        ''' <summary>
        ''' Messageを返却(Exceptionに対応する)
        ''' </summary>
        ''' <param name="ex">Exceptionエラー(例外)</param>
        Public Shared Function ShowErrorDialog(ByVal ex As Exception) As DialogResult

            ' Only ex.Message is shown; the stack trace and any inner exception are not displayed.
            Return MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Function

        ''' <summary>
        ''' Messageを返却（警告）(Exceptionに対応する)
        ''' </summary>
        ''' <param name="ex">Exceptionエラー(例外)</param>
        Public Shared Function ShowWarningDialog(ByVal ex As Exception) As DialogResult

            ' Uses the same button and icon as ShowAttentionDialog and differs only in its title.
            Return MessageBox.Show(ex.Message, "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Function

        ''' <summary>
        ''' Messageを返却（確認）(Exceptionに対応する)
        ''' </summary>
        ''' <param name="ex">Exceptionエラー(例外)</param>
        Public Shared Function ShowConfirmDialog(ByVal ex As Exception) As DialogResult

            ' The only method here that offers Yes and No, so the caller should compare the result
            ' with DialogResult.Yes.
            Return MessageBox.Show(ex.Message, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        End Function

        ''' <summary>
        ''' Messageを返却（注意）(Exceptionに対応する)
        ''' </summary>
        ''' <param name="ex">Exceptionエラー(例外)</param>
        Public Shared Function ShowAttentionDialog(ByVal ex As Exception) As DialogResult

            ' Returns OK when the user closes the box.
            Return MessageBox.Show(ex.Message, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Function

    End Class

End Namespace
