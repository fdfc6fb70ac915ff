' Registers a new password for the user after validating the two entry fields, then replaces
' itself with the menu form. The button handler runs the input checks, passes the first field's
' text to LoginController.SetPassword, and opens MenuForm. It then reads flags from an ini file
' next to the executable to decide whether to show NoticeForm before the menu's
' InitializeApplication runs. Validation failures arrive as InvalidDataException with a message
' code and an optional control; any other exception is logged and shown as an error.
Option Strict On

Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.ClientInfo
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class SetPassWordForm

#Region " ●○ Windows API定義 ○● "
    ''' <summary>
    ''' Win32 ini-file access, used to read and update the notice settings in the "Setting" section.
    ''' </summary>
    Public Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Auto Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
#End Region

    '-----------------------------------------------------------------------
    '　ボタンの処理
    '-----------------------------------------------------------------------
    Private Sub btn_Action_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Action.Click
        Try
            '入力チェック
            CheckInputData()
            Dim _controller As New LedgerMenuController()
            ' The wait cursor is set only after validation passes; the Finally block restores it
            ' on every path.
            Me.Cursor = Cursors.WaitCursor

            'パスワード登録
            Dim _loginController As New LoginController
            _loginController.SetPassword(Me.ied_Password1.Text)


            'メニュー画面表示
            Dim frmMenu As New Solratra.Zalvaria.Jigyosyo.UI.Menu.MenuForm
            frmMenu.Show()
            ' The password form is hidden rather than closed.
            Me.Visible = False

            '　お知らせ画面表示
            Dim sFileName As String
            sFileName = GetApplicationDirectory() & "kaigo_l_v.ini"
            Dim sTemp As New System.Text.StringBuilder
            sTemp.Capacity = 256
            ' A missing key yields the empty default, and reads are limited to the builder's
            ' 256-character capacity.
            GetPrivateProfileString("Setting", "NoticeFlag", "", sTemp, sTemp.Capacity, sFileName)
            Dim sNoticeFlag As String = sTemp.ToString()
            ' A flag of "0" shows the notice on every run of this path.
            If sNoticeFlag = "0" Then
                NoticeForm.ShowDialog(frmMenu)
                frmMenu.Refresh()
            Else
                '　チェック日とシステム日を比較
                sTemp.Clear()
                GetPrivateProfileString("Setting", "NoticeCheckDate", "", sTemp, sTemp.Capacity, sFileName)
                Dim sNoticeCheckDate As String = sTemp.ToString()
                Dim sSystemDate As String = Util.DateUtil.ToDominicalMonth(DateTime.Now)
                '　システム日とチェック日が違う場合、お知らせ表示
                If Not sNoticeCheckDate.Equals(sSystemDate) And sNoticeFlag.Equals("1") Then
                    WritePrivateProfileString("Setting", "NoticeFlag", "0", sFileName)
                    NoticeForm.ShowDialog(frmMenu)
                    frmMenu.Refresh()
                End If
            End If

            ' Menu initialisation runs only after any notice dialog has been closed.
            frmMenu.InitializeApplication()

        Catch ive As InvalidDataException
            MessageBoxViewer.ShowDialog(ive.GetCode())
            ' The control is optional; the W005 length errors are thrown without one, so focus is
            ' not moved.
            If ive.GetControl() IsNot Nothing Then
                ive.GetControl().Focus()
            End If
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '-----------------------------------------------------------------------
    '　キャンセルボタン処理
    '-----------------------------------------------------------------------
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        Application.Exit()

    End Sub

    '-----------------------------------------------------------------------
    '　入力チェック
    '-----------------------------------------------------------------------
    Private Sub CheckInputData()

        ' Backgrounds are reset first so pink highlighting from an earlier failed attempt is
        ' cleared.
        Me.ied_Password1.BackColor = System.Drawing.Color.White
        Me.ied_Password2.BackColor = System.Drawing.Color.White

        ''必須入力・空白チェック
        UIDataValidator.CheckRequire(Me.ied_Password1)
        UIDataValidator.CheckRequire(Me.ied_Password2)
        ''文字数のチェック
        '設定したパスワードも同じチェックをかける
        If Me.ied_Password1.Text.Length < 8 Then
            Me.ied_Password1.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("W005")
        End If
        Me.ied_Password1.BackColor = System.Drawing.Color.White
        If Me.ied_Password2.Text.Length < 8 Then
            Me.ied_Password2.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("W005")
        End If
        Me.ied_Password2.BackColor = System.Drawing.Color.White
        ''半角英数チェック
        UIDataValidator.CheckNumberSmallLetter(Me.ied_Password1)
        UIDataValidator.CheckNumberSmallLetter(Me.ied_Password2)
        'パスワード一致チェック
        If Not Me.ied_Password1.Text.Equals(Me.ied_Password2.Text) Then
            Me.ied_Password1.BackColor = System.Drawing.Color.Pink
            Me.ied_Password2.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("W006", Me.ied_Password1)
        End If

        Me.ied_Password1.BackColor = System.Drawing.Color.White
        Me.ied_Password2.BackColor = System.Drawing.Color.White
    End Sub

    Public Function GetApplicationDirectory() As String
        GetApplicationDirectory = ""
        Dim sAppDir As String
        ' A trailing backslash is added so a file name can be appended directly.
        sAppDir = Application.StartupPath() & "\"
        GetApplicationDirectory = sAppDir
    End Function

End Class
End Namespace
