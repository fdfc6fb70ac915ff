' A yes/no dialog: its Load handler clears the checkbox, moves focus to the No button and clears
' both result flags. If the checkbox is ticked, either button first passes the key
' "SyaFukuKeigenmsg1" to ApplicationInfo.SetSyaFukuKeigenmsg. Only after that step succeeds does
' the button record which one was pressed and close the form. The caller reads the outcome through
' GetSelectedButton once the dialog has closed.
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class SyaFukuKeigenmsg1

#Region "定数"
    '初期ファイル
    Private Const INI_FILE_NANME As String = "kaigo_l.ini"
#End Region


#Region "メンバー変数"

    ''' <summary>
    ''' Set only by an OK click that got past the save step; GetSelectedButton tests it before
    ''' isSelectCancel.
    ''' </summary>
    Private isSelectOK As Boolean = False
    Private isSelectCancel As Boolean = False

#End Region


#Region "メソッド"

    ''' <summary>
    ''' パブリックコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' デザイナの呼び出し
        InitializeComponent()

    End Sub


    Private Sub SyaFukuKeigenmsg1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chk_Hyoji.Checked = False
        ' Starting focus on No keeps the keyboard default away from the Yes answer.
        Me.ActiveControl = btn_Cancel
        isSelectOK = False
        isSelectCancel = False
    End Sub

    ''' <summary>
    ''' [はい]ボタンをクリックした場合の処理です
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Try
            If chk_Hyoji.Checked Then
                ' A result of 0 raises BSN069. The catch below shows it, and the form stays open
                ' with no flag set, so the user can retry or untick the checkbox.
                If ApplicationInfo.GetInstance.SetSyaFukuKeigenmsg("SyaFukuKeigenmsg1").Equals(0) Then
                    Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN069"), New Exception())
                End If
            End If

            isSelectOK = True
            Me.Close()
        Catch ex As Exception
            ' エラーが発生した場合、メッセージを表示する。
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' [いいえ]ボタンをクリックした場合の処理です
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        Try
            If chk_Hyoji.Checked Then
                ' This is the same save and check as the OK path, so the ticked checkbox is
                ' honoured whichever answer is given.
                If ApplicationInfo.GetInstance.SetSyaFukuKeigenmsg("SyaFukuKeigenmsg1").Equals(0) Then
                    Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN069"), New Exception())
                End If
            End If

            isSelectCancel = True
            Me.Close()
        Catch ex As Exception
            ' エラーが発生した場合、メッセージを表示する。
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' 押されたボタンを返します
    ''' </summary>
    ''' <returns>"btn_OK" または "btn_Cancel"、どちらも押されていなければNothing</returns>
    ''' <remarks></remarks>
    Public Function GetSelectedButton() As String

        If isSelectOK Then
            Return "btn_OK"
        End If
        If isSelectCancel Then
            Return "btn_Cancel"
        End If

        ' Reached when the form closed some other way, such as the title bar, before either button
        ' succeeded.
        Return Nothing

    End Function

#End Region

End Class
End Namespace
