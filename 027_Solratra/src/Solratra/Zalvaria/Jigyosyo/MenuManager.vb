' Starts the application. Main sets a ja-JP culture with the Gregorian calendar on the startup
' thread, sends unhandled UI-thread exceptions to Application_ThreadException, and takes a named
' mutex so that a second instance shows a message and quits. Before login it compares today with
' two fixed support dates: after the later one it shows a warning form, and between the two it
' shows a notice form unless an ini setting turns it off. Each form runs its own message loop
' through Application.Run, one after another, so the login or password-setup form opens only after
' any support form is closed.
Option Explicit On 

Imports System.IO
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Controller
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports System.Globalization

Namespace Solratra.Zalvaria.Jigyosyo

    Public Class MenuManager

        ''' <summary>
        ''' Assigned once in Main. While this process owns it, a second launch fails the
        ''' zero-timeout WaitOne and exits.
        ''' </summary>
        Private Shared kaigoMutex As System.Threading.Mutex
        Private Const SUPPORT_LIMIT_DATE As String = "2018/4/30"
        Private Const SUPPORT_LIMIT_END_DATE As String = "2018/2/28"
        ''' <summary>
        ''' Compared with the SupportLimitmsg value under the ConfMsg section of the ini file. An
        ''' exact match skips the pre-expiry notice form.
        ''' </summary>
        Private Const SUPPORT_LIMIT_FLG As String = "OFF"
        ''' <summary>
        ''' Win32 call that reads one ini value into the StringBuilder, up to nSize characters. It
        ''' gives back lpDefault when the key or file is missing.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("KERNEL32.DLL", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
        Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, _
                                                       ByVal lpKeyName As String, _
                                                        ByVal lpDefault As String, _
                                                                ByVal lpReturnedString As System.Text.StringBuilder, _
                                                                        ByVal nSize As Integer, _
                                                                                        ByVal lpFileName As String) As Integer
        End Function

        ''' <summary>
        ''' カレントスレッドのカルチャを設定するメソッドです。
        ''' </summary>
        ''' <remarks></remarks>
        <STAThread()> _
        Public Shared Sub Main()
            ' Code page 932 with the IBM-extension rows (FA40-FC4B: ⅰ, ⅱ ...) that Mono's own
            ' table lacks, for every reader and writer of Shift_JIS.
            Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
            ' Passing False ignores user overrides, so the stock ja-JP formats apply. The calendar
            ' is then forced to Gregorian.
            Dim info As New System.Globalization.CultureInfo("ja-JP", False)
            info.DateTimeFormat.Calendar = New GregorianCalendar
            System.Threading.Thread.CurrentThread.CurrentCulture = info

            '再開可能な例外処理 (非捕捉例外)
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf Application_ThreadException
            'UIを初期化。これを行わないと古いAPIで描画される。
            Application.EnableVisualStyles()

            Application.DoEvents()

            'Mutex
            kaigoMutex = New Threading.Mutex(False, "KaigoL")
            ' A zero timeout tests ownership without blocking. If another process already holds
            ' the mutex, WaitOne returns False at once.
            If kaigoMutex.WaitOne(0, False) = False Then
                '既に起動している場合はメッセージを表示して終了
                MessageBoxViewer.ShowDialog("W013")
                Exit Sub
            Else
                'ログイン処理

                Dim controller As Controller.Menu.LoginController

                ' サポート期限チェック
                Dim supportLimitDate As DateTime = DateTime.Parse(SUPPORT_LIMIT_DATE)
                Dim supportLimitEndDate As DateTime = DateTime.Parse(SUPPORT_LIMIT_END_DATE)
                Dim nowDate As DateTime = DateTime.Today

                ' The limits are parsed under the culture set above and compared with today at
                ' midnight. Past the later limit, only the warning path runs. From the earlier
                ' limit up to and including the later one, the notice path runs. Before the
                ' earlier limit, neither form appears.
                If DateTime.Compare(nowDate, supportLimitDate) > 0 Then
                    ' サポート期限切れの警告画面

                    Application.Run(New UI.Menu.SupportLimitWarningForm)

                ElseIf DateTime.Compare(nowDate, supportLimitEndDate) >= 0 Then
                    ' サポート期限前の通知画面

                    'Iniファイルをよみこむ
                    Dim msg As String = ""
                    ' The ini file is looked up in the executable's folder.
                    Dim path As String = Application.StartupPath & "\kaigo_l.ini"
                    Dim sb As New System.Text.StringBuilder
                    sb.Capacity = 256
                    GetPrivateProfileString("ConfMsg", "SupportLimitmsg", "", sb, sb.Capacity, path)
                    msg = sb.ToString
                    ' Only an exact, case-sensitive match with the flag hides the notice. Any
                    ' other value, or a missing key, shows it.
                    If SUPPORT_LIMIT_FLG <> msg Then
                        Application.Run(New UI.Menu.SupportLimitNoticeForm)
                    End If

                End If

                ' This is reached after any support form closes, even the expiry warning, so login
                ' still follows.
                controller = New Controller.Menu.LoginController
                If controller.HasPassword() Then
                    'ログイン画面を表示
                    Application.Run(New UI.Menu.LoginForm())
                Else
                    'パスワード設定画面を表示
                    Application.Run(New UI.Menu.SetPassWordForm())
                End If
            End If


        End Sub
        ''' <summary>
        ''' Handles exceptions that escape UI event handlers on this thread, and the application
        ''' keeps running. An exception whose message is the code W081 is shown as that message
        ''' without logging. Any other exception is logged and shown as an error. In both cases, a
        ''' sender that is a Control gets its cursor set back to the default.
        ''' </summary>
        Public Shared Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            If e.Exception.Message = "W081" Then
                MessageBoxViewer.ShowDialog("W081")
                If TypeOf (sender) Is System.Windows.Forms.Control Then
                    CType(sender, System.Windows.Forms.Control).Cursor = Cursors.Default
                End If
            Else
                LogUtil.WriteLog(e.Exception, Nothing)
                MessageBoxViewer.ShowErrorDialog(e.Exception)
                If TypeOf (sender) Is System.Windows.Forms.Control Then
                    CType(sender, System.Windows.Forms.Control).Cursor = Cursors.Default
                End If
            End If
        End Sub

    End Class
End Namespace
