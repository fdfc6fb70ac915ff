' Handles the login screen: it checks that a password was entered, authenticates it through
' LoginController, then hides itself and opens MenuForm. After the menu appears, it reads the
' Setting section of kaigo_l_v.ini in the startup folder to decide whether NoticeForm is shown as
' a modal dialog owned by the menu. Only then is the menu initialised. Each kind of failure has
' its own handler, and the wait cursor is reset on every path.
Option Explicit On 

Imports Solratra.Zalvaria.Jigyosyo.Business.Auth
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu

    Public Class LoginForm

        ''' --------------------------------------------------
        ''' <summary>
        ''' コンストラクタです。
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' --------------------------------------------------
        Public Sub New()
            InitializeComponent()
        End Sub
#Region "ログイン（Windows API設定）"
        '<-[Declare]＊KERNEL32-[GetPrivateProfileString]->
        Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileString" _
            (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, _
             ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, _
             ByVal lpFileName As String) As Integer
        '<-[Declare]＊KERNEL32-[WritePrivateProfileString]->
        <System.Runtime.InteropServices.DllImport("KERNEL32.DLL", EntryPoint:="WritePrivateProfileString")> _
        Public Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, _
             ByVal lpFileName As String) As Integer
        End Function

#End Region
        Private Sub btn_Login_Click(sender As System.Object, e As System.EventArgs) Handles btn_Login.Click
            Try
                Me.Cursor = Cursors.WaitCursor
                'データチェック
                CheckData()

                'ログイン処理
                Dim control As LoginController = New LoginController()
                ' An AuthenticationException raised here skips everything below and reaches the
                ' handler that tints the password box.
                control.Authenticate(ied_Password.Text)

                'メニュー画面へ遷移
                btn_Login.Enabled = False
                ' Both buttons are disabled before the form hides, so no second login or exit can
                ' start while the menu is open.
                btn_End.Enabled = False

                Me.Visible = False

                '通知画面を表示
                Dim f As MenuForm = New MenuForm
                f.Show()

                Dim ShortPathName As String
                ShortPathName = GetApplicationDirectory() & "kaigo_l_v.ini"
                Dim Information As New System.Text.StringBuilder
                Information.Capacity = 256
                ' A missing file or key yields the empty default, and the value is read into a
                ' 256-character buffer.
                GetPrivateProfileString("Setting", "NoticeFlag", "", Information, Information.Capacity, ShortPathName)
                Dim NoticeFlag As String
                NoticeFlag = Information.ToString

                ' NoticeFlag "0" shows the notice on every login, because this branch never
                ' rewrites the flag.
                If NoticeFlag = "0" Then
                    NoticeForm.ShowDialog(f)
                    f.Refresh()
                Else
                    ' The buffer is emptied so the date read reuses it from a blank state.
                    Information.Clear()
                    GetPrivateProfileString("Setting", "NoticeCheckDate", "", Information, Information.Capacity, ShortPathName)

                    Dim NoticeCheckDate As String = Information.ToString
                    ' 今月
                    Dim Day As String = Util.DateUtil.ToDominicalMonth(System.DateTime.Now)
                    ' Example: with flag "1" and a stored month differing from the current one,
                    ' the flag is rewritten to "0" and the notice opens. From then on the first
                    ' branch shows it every login. Any other flag, including empty, shows nothing.
                    If Not NoticeCheckDate.Equals(Day) And NoticeFlag.Equals("1") Then
                        WritePrivateProfileString("Setting", "NoticeFlag", "0", ShortPathName)
                        NoticeForm.ShowDialog(f)
                        f.Refresh()
                    End If
                End If

                ' ShowDialog blocks, so this runs only after any notice is closed.
                f.InitializeApplication()
            Catch ex As InvalidDataException
                ' 入力チェックエラー
                MessageBoxViewer.ShowDialog(ex.GetCode())
                ' Some validation errors carry no control, and then only the message appears.
                If ex.GetControl() IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As AuthenticationException
                ' 認証エラー
                ied_Password.BackColor = Color.Pink
                ied_Password.Focus()
                ' The box stays pink after the message, marking the rejected entry.
                MessageBoxViewer.ShowDialog("W004")
            Catch ex As Exception
                ' 予期せぬエラー
                LogUtil.WriteLog(ex, Nothing)
                MessageBoxViewer.ShowErrorDialog(ex)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub btn_End_Click(sender As System.Object, e As System.EventArgs) Handles btn_End.Click
            Application.Exit()
        End Sub

        'チェック処理データクラスインスタンスの生成
        Private Sub CheckData()
            UIDataValidator.CheckRequire(ied_Password)
        End Sub

        ' アプリケーションフォルダパスを取得
        Public Function GetApplicationDirectory() As String
            ' The trailing separator lets callers append a bare file name, as the ini path does.
            Return System.Windows.Forms.Application.StartupPath & "\"
        End Function
    End Class
End Namespace
