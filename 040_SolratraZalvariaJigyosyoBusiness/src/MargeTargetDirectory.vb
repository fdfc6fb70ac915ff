''' <summary>
''' マージ対象となるディレクトリのディレクトリパスの格納する変数である。
''' </summary>
Public Class MargeTargetDirectory
    ''' <summary>
    ''' マージ対象となるディレクトリの１つ目
    ''' </summary>
    Private senderDirectory1 As String = String.Empty
    ''' <summary>
    ''' マージ対象となるディレクトリの２つ目
    ''' </summary>
    Private senderDirectory2 As String = String.Empty
    ''' <summary>
    ''' マージ対象となるディレクトリの１つ目を取得する。
    ''' </summary>
    Public Function GetSenderDirectory1() As String
        ' Both paths start as String.Empty, so an unset path reads as empty rather than
        ' Nothing.
        Return senderDirectory1
    End Function
    ''' <summary>
    ''' マージ対象となるディレクトリの２つ目を取得する。
    ''' </summary>
    Public Function GetSenderDirectory2() As String
        Return senderDirectory2
    End Function
    ''' <summary>
    ''' マージ対象となるディレクトリの１つ目をセットする。
    ''' </summary>
    Public Sub SetSenderDirectory1(ByVal senderDirectory1 As String)
        ' The setters do no checks; Nothing or a path to a missing directory is stored as
        ' given.
        Me.senderDirectory1 = senderDirectory1
    End Sub

    ''' <summary>
    ''' マージ対象となるディレクトリの２つ目をセットする。
    ''' </summary>
    Public Sub SetSenderDirectory2(ByVal senderDirectory2 As String)
        Me.senderDirectory2 = senderDirectory2
    End Sub
End Class
