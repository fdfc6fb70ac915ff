' Shows a modal dialog where the user picks one of two buttons, and reports which one was pressed.
' Each button's click handler only sets its own flag. After the dialog returns, the caller reads
' GetSelectedButton, which turns the flags into a control name string. ShowDialog wraps the base
' call so that any exception is shown in an error dialog instead of propagating.
Imports Business.Invoice

Namespace UI.Invoice
Public Class TradingVolumeForm

#Region " 内部変数"
    'フォームのデータ操作I/F
    Private StyleInvoice As IStyleInvoice

    '押されたボタンを格納する
    Dim isSelectKinkyu As Boolean = False
    Dim isSelectTokutei As Boolean = False

#End Region


#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "イベント"

#Region "ShowDialog"
    ''' <summary>
    ''' ShowDialog
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        Try
            '初期処理
            Me.TabIndex = 0                                                 'Tabkey制御

            Return MyBase.ShowDialog(owner)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Reached only when the base ShowDialog threw, so the caller gets None rather than an
        ' exception.
        Return Windows.Forms.DialogResult.None
    End Function
#End Region

#Region "btn_Kinkyu_Click 緊急時"

    Private Sub btn_Kinkyu_Click(sender As System.Object, e As System.EventArgs) Handles _
                btn_Kinkyu.Click

        isSelectKinkyu = True

    End Sub
#End Region

#Region "btn_Tokutei_Click 特別療養"

    Private Sub btn_Tokutei_Click(sender As System.Object, e As System.EventArgs) Handles _
                btn_Tokutei.Click

        isSelectTokutei = True

    End Sub
#End Region

#Region "btn_Back_Click 戻る"

    Private Sub btn_Back_Click(sender As System.Object, e As System.EventArgs) Handles _
                btn_Back.Click

        Me.Close()  'cancel時はDialogResultで判断しているのでそのままclose

    End Sub

#End Region

#End Region

#Region "外部に公開する関数"
    Public Function GetSelectedButton() As String
        ' If both flags were set, the emergency button wins because it is checked first. With
        ' neither set the result is Nothing, as after the back button.
        If isSelectKinkyu = True Then
            Return "btn_Kinkyu"
        ElseIf isSelectTokutei = True Then
            Return "btn_Tokutei"
        Else
            Return Nothing
        End If
    End Function

#End Region

End Class
End Namespace
