' Carries an input-validation failure as an error code, optional substitution parameters and the
' form control involved, so that a handler can read them back later. Every constructor funnels
' into the three-argument one, which simply stores what it is given. The base Exception is
' constructed with no message text, so Message holds none of this data and callers must read it
' through the three getters instead.
Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI
    ''' <summary>
    ''' 入力値エラー時に使用する例外クラス
    ''' </summary>
    Public Class InvalidDataException
        Inherits Exception

        '--------------------------------------------------------------------------------
        ' フィールド
        '--------------------------------------------------------------------------------

        Private code As String
        ''' <summary>
        ''' Stays Nothing unless a constructor taking params is used.
        ''' </summary>
        Private params As String()
        ''' <summary>
        ''' Stays Nothing unless a constructor taking a control is used; it is kept so that a
        ''' handler can point the user at the field in error.
        ''' </summary>
        Private control As Control

        '--------------------------------------------------------------------------------
        ' コンストラクタ
        '--------------------------------------------------------------------------------
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="code">エラーコード</param>
        Public Sub New(ByVal code As String)
            ' Chains with both the params and the control left as Nothing.
            Me.New(code, Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="code">エラーコード</param>
        ''' <param name="params">エラーパラメータ</param>
        Public Sub New(ByVal code As String, ByVal params As String())
            ' Leaves the control as Nothing.
            Me.New(code, params, Nothing)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="code">エラーコード</param>
        ''' <param name="control">エラー対象のコントロール</param>
        Public Sub New(ByVal code As String, ByVal control As Control)
            ' Leaves the params as Nothing.
            Me.New(code, Nothing, control)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="code">エラーコード</param>
        ''' <param name="params">エラーパラメータ</param>
        ''' <param name="control">エラー対象のコントロール</param>
        Public Sub New(ByVal code As String, ByVal params As String(), ByVal control As Control)
            ' Fields are assigned as given, with no check for Nothing or an empty code.
            Me.code = code
            Me.params = params
            Me.control = control
        End Sub

        '--------------------------------------------------------------------------------
        ' メソッド
        '--------------------------------------------------------------------------------
        ''' <summary>
        ''' エラーコードを取得
        ''' </summary>
        Public Function GetCode() As String
            Return Me.code
        End Function

        ''' <summary>
        ''' エラーパラメータを取得
        ''' </summary>
        Public Function GetParams() As String()
            ' Returns the array reference held since construction, which is Nothing unless params
            ' were supplied.
            Return Me.params
        End Function

        ''' <summary>
        ''' エラー対象のコントロールを取得
        ''' </summary>
        Public Function GetControl() As Control
            ' Returns Nothing unless a constructor that takes a control was used.
            Return Me.control
        End Function

    End Class

End Namespace
