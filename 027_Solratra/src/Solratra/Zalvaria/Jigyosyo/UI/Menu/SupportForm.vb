' Builds a support screen: on load it assembles an HTML page from fixed contact and home-page
' tables plus live environment values, writes it to a file beside the executable, and has the
' WebBrowser control navigate to that file. CreateHTML joins the head, style and body pieces. The
' body table and the copy button take their values from the same helpers (GetOSName, GetOSVersion,
' GetIEVersion, GetMasterCondition) and from the appInfo field, so the screen and the clipboard
' text show the same data. WriteHTML must finish before navigation, because the browser reads the
' file that GetHTMLFilePath names, not the string. Printing is handed off to SupportReportPrint.
Imports System.IO
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Print

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' サポート画面
''' </summary>
Public Class SupportForm

    '''<summary>HTMLファイル名</summary>
    Private Const HtmlFileName As String = "Support.html"

    #Region "フィールド"

    ''' <summary>環境情報</summary>
    Private envInfo As EnvironmentInfo = EnvironmentInfo.GetInstance

    ''' <summary>アプリケーション情報</summary>
    Private appInfo As ApplicationInfo = ApplicationInfo.GetInstance

    #End Region

    #Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    #End Region

    #Region "イベントプロセス定義"

    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    Private Sub SupportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The steps must run in this order: generate, write to disk, then navigate, because
        ' Navigate loads from the file path. No Catch is present, so an exception from generation
        ' or writing propagates out of Load. The Finally still returns the owner form's cursor to
        ' the arrow in that case.
        Try
            'htmlタグの生成
            Dim html As String = CreateHTML()
            'htmlファイルの書込み
            WriteHTML(html)
            'WebBrowserコントロールで読込
            WebBrowser.Navigate(GetHTMLFilePath())

        Finally
            'カーソルを矢印に戻して終了
            Me.Owner.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 戻るボタン押下時の処理
    ''' </summary>
    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        ' Only this form is closed. The generated HTML file stays on disk and is replaced on the
        ' next load.
        Me.Close()
    End Sub

    ''' <summary>
    ''' コピーボタン押下時の処理
    ''' </summary>
    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click

        '----------------------------------------------------------
        '情報のコピー（クリップボードへ）
        '----------------------------------------------------------
        Dim sb As New StringBuilder

        '環境情報
        sb.Append("環境情報" & Environment.NewLine)
        ' Labels are padded so the colons line up in monospaced text. "Internet Explorer" is 17
        ' columns, "OS" plus 15 spaces is 17, and the seven full-width characters count as 14
        ' columns, plus 3 spaces, for 17. OS name and version share one line here but are split
        ' into two rows on screen.
        sb.Append("OS               :" & _
        GetOSName() & " " & GetOSVersion() & Environment.NewLine)
        sb.Append("Internet Explorer:" & _
        GetIEVersion() & Environment.NewLine)
        ' The transmission-software line is added only when appInfo reports it installed. This
        ' matches the conditional row in CreateBodyHTML. Otherwise the text has four value lines
        ' instead of five.
        If appInfo.IsInstalledDenso Then
            sb.Append("伝送通信ソフト   :" & _
            appInfo.GetDensoVersionReg & Environment.NewLine)
        End If
        sb.Append("簡易入力ソフト   :" & _
        appInfo.GetZalvariaVersion & Environment.NewLine)
        sb.Append("マスタの利用     :" & _
        GetMasterCondition() & Environment.NewLine)

        'クリップボードにコピー
        Clipboard.SetDataObject(sb.ToString)

    End Sub

    ''' <summary>
    ''' 印刷ボタン押下時の処理
    ''' </summary>
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click

        ' A new SupportReportPrint is created on each click. What it prints is decided inside that
        ' class, not taken from this form's HTML.
        Dim printController As New SupportReportPrint
        printController.Print()

    End Sub

    #End Region

    #Region "privateメソッド"

    ''' <summary>
    ''' html全体の生成
    ''' </summary>
    Private Function CreateHTML() As String

        ' The style block is emitted as its own piece after the head. Changing the look therefore
        ' only touches CreateStyleCode.
        Dim sb As New StringBuilder

        sb.Append("<html>" & Environment.NewLine)
        sb.Append(CreateHeaderHTML)
        sb.Append(CreateStyleCode)
        sb.Append(CreateBodyHTML)
        sb.Append("</html>")

        '生成したHTMLコードを返却
        Return sb.ToString

    End Function

    ''' <summary>
    ''' htmlヘッダーの生成
    ''' </summary>
    Private Function CreateHeaderHTML() As String

        Dim sb As New StringBuilder
        ' Only a title is written; there is no charset declaration. The browser relies on the
        ' UTF-8 byte order mark that WriteHTML's writer puts at the start of the file.
        sb.Append("    <head>" & Environment.NewLine)
        sb.Append("        <title>サポート</title>" & Environment.NewLine)
        sb.Append("    </head>" & Environment.NewLine)

        Return sb.ToString

    End Function

    ''' <summary>
    ''' スタイルコードの生成
    ''' </summary>
    Private Function CreateStyleCode() As String

        Dim sb As New StringBuilder
        sb.Append("    <style type='text/css'>" & Environment.NewLine)

        'ボディーエリア
        sb.Append("    body {" & Environment.NewLine)
        ' The Japanese font name is written in full-width characters inside the string. It
        ' survives because the file is saved as UTF-8.
        sb.Append("        background-color: #eeeeee;" & Environment.NewLine)
        sb.Append("        font-family:      'ＭＳ Ｐゴシック';" & Environment.NewLine)
        sb.Append("        font-size:        12px;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        'リンク
        '未訪問
        sb.Append("    :link {" & Environment.NewLine)
        ' Visited links get the same blue as unvisited ones, so a link's colour doesn't change
        ' after it is opened.
        sb.Append("        color:            #0000FF;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)
        '訪問済
        sb.Append("    :visited {" & Environment.NewLine)
        sb.Append("        color:            #0000FF;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        'テーブル
        sb.Append("    table {" & Environment.NewLine)
        ' The font size is repeated for tables because no doctype is written, so the page renders
        ' in quirks mode. In that mode tables do not inherit the body's font size.
        sb.Append("        font-size:        12px;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        'タイトル列
        sb.Append("    .td-1 {" & Environment.NewLine)
        ' Title cells are right-aligned against the value column. The 120px title width plus the
        ' 250px value width sets each table's layout.
        sb.Append("        text-align:       right;" & Environment.NewLine)
        sb.Append("        width:            120px;" & Environment.NewLine)
        sb.Append("        background-color: #CCCCFF;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        '値列
        sb.Append("    .td-2 {" & Environment.NewLine)
        sb.Append("        text-align:       left;" & Environment.NewLine)
        sb.Append("        width:            250px;" & Environment.NewLine)
        sb.Append("        background-color: #FFFFFF;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        'ヘッダー
        sb.Append("    .td-hd {" & Environment.NewLine)
        ' Header cells span both columns via colspan 2 in the body, so this class sizes the full
        ' table width.
        sb.Append("        font-size:        15px;" & Environment.NewLine)
        sb.Append("        text-align:       center;" & Environment.NewLine)
        sb.Append("        width:            350px;" & Environment.NewLine)
        sb.Append("        background-color: #335ADC;" & Environment.NewLine)
        sb.Append("        color:            #FFFFFF;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        'リスト項目
        sb.Append("    .td-list {" & Environment.NewLine)
        sb.Append("        text-align:       left;" & Environment.NewLine)
        sb.Append("        width:            356px;" & Environment.NewLine)
        sb.Append("        background-color: #FFFFFF;" & Environment.NewLine)
        sb.Append("    }" & Environment.NewLine)

        sb.Append("    </style>" & Environment.NewLine)

        '生成したスタイルコードを返却
        Return sb.ToString

    End Function

    ''' <summary>
    ''' body部の生成
    ''' </summary>
    Private Function CreateBodyHTML() As String

        Dim sb As New StringBuilder
        ' Returning false from the context-menu and select-start handlers blocks right-click and
        ' text selection in the page. The copy button is the way to get this text out.
        sb.Append("    <body oncontextmenu='return false' onselectstart='return false'>" & Environment.NewLine)
        sb.Append("        <div align='center'>" & Environment.NewLine)

        '問合せ先
        sb.Append("        <table border='1'>" & Environment.NewLine)
        ' Contact details are literal text in the markup. Changing them means editing these lines
        ' directly.
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-hd' colspan='2'>お問い合わせ先</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>電話番号</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>00-0000-0001</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>FAX番号</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>00-0000-0002</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>E-Mail</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>support@helpdesk.example</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("        </table>" & Environment.NewLine)

        sb.Append("        <br>" & Environment.NewLine)

        '環境情報
        sb.Append("        <table border='1'>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-hd' colspan='2'>環境情報</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        ' The OS label spans two rows: the first holds the name and the second the version. Each
        ' value comes from its own helper with its own fallback.
        sb.Append("                <td class='td-1' rowspan='2'>OS</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>" & GetOSName() & "</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>" & GetOSVersion() & "</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>Internet Explorer</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>" & GetIEVersion() & "</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        '伝送ソフトがインストールされていれば表示
        If appInfo.IsInstalledDenso() Then
            sb.Append("            <tr>" & Environment.NewLine)
            sb.Append("                <td class='td-1'>伝送通信ソフト</td>" & Environment.NewLine)
            sb.Append("                <td class='td-2'>" & _
            appInfo.GetDensoVersionReg & "</td>" & Environment.NewLine)
            sb.Append("            </tr>" & Environment.NewLine)
        End If
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>簡易入力ソフト</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>" & _
        appInfo.GetZalvariaVersion & "</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>マスタの利用</td>" & Environment.NewLine)
        ' GetMasterCondition creates a new controller on each call. The master state is therefore
        ' read again every time the page or the clipboard text is built.
        sb.Append("                <td class='td-2'>" & _
        GetMasterCondition() & "</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("        </table>" & Environment.NewLine)

        sb.Append("        <br>" & Environment.NewLine)

        'ホームページ
        sb.Append("        <table border='1'>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-hd' colspan='2'>ホームページ</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        ' The br tag splits the two-part title over two lines inside the narrow title cell. The
        ' addresses in the value cells are plain text, not anchors.
        sb.Append("                <td class='td-1'>介護伝送ソフト<br>ヘルプデスク</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>http://www.helpdesk.example/system/software.html</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("            <tr>" & Environment.NewLine)
        sb.Append("                <td class='td-1'>介護給付費単位数表<br>標準マスタ　ご案内</td>" & Environment.NewLine)
        sb.Append("                <td class='td-2'>http://www.helpdesk.example/system/master.html</td>" & Environment.NewLine)
        sb.Append("            </tr>" & Environment.NewLine)
        sb.Append("        </table>" & Environment.NewLine)

        sb.Append("        </div>" & Environment.NewLine)
        sb.Append("    </body>" & Environment.NewLine)

        '生成したbodyを返却
        Return sb.ToString

    End Function

    ''' <summary>
    ''' HTMLファイルの作成
    ''' </summary>
    Private Sub WriteHTML(ByVal html As String)

        ' sw starts as Nothing so the Finally can tell whether a writer was opened. If File.Create
        ' throws, there is nothing to close.
        Dim sw As StreamWriter = Nothing

        Try
            'HTMLファイル作成（Application.StartupPath＋HtmlFileNameの固定で作成）
            Dim filePath As String = GetHTMLFilePath()
            ' The previous run's file is removed first, so the new file holds only the page
            ' generated now.
            If File.Exists(filePath) Then
                File.Delete(filePath)
            End If
            ' Encoding.UTF8 makes the writer emit a byte order mark at the start of the stream.
            ' This lets the browser decode the Japanese text without a meta charset.
            sw = New StreamWriter(File.Create(filePath), System.Text.Encoding.UTF8)

            'HTMLを書き込む
            sw.Write(html)

        Finally

            'StreamWriterのクローズ
            If sw IsNot Nothing Then
                ' Closing flushes buffered text and releases the file. Both must happen before the
                ' Load handler navigates to it.
                sw.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' HTMLファイルのパス取得
    ''' </summary>
    Private Function GetHTMLFilePath() As String

        ' The path is StartupPath, a backslash and the fixed name; for example C:\App becomes
        ' C:\App\Support.html. Every load reuses this one file.
        Return Application.StartupPath & "\" & HtmlFileName

    End Function

    ''' <summary>
    ''' マスタの利用状況を返却
    ''' </summary>
    ''' <returns>マスタの利用状況</returns>
    Private Function GetMasterCondition() As String

        ' Both flags are read before any return, so both controller calls always run. If the trial
        ' flag is True, the trial text wins even when the standard flag is also True. If only the
        ' standard flag is True, the standard text is returned. If both are False, a dash is
        ' returned.
        Dim MasterCtrl As New Controller.Master.ServiceMasterController
        Dim isImported As Boolean
        Dim isImportedTry As Boolean = MasterCtrl.IsImportedForTry2
        isImported = MasterCtrl.IsImported(True)

        'インポート済みのフラグによって文字列設定
        If isImportedTry Then
           Return "試用版単位数マスタを取込み"
        End If
        If isImported Then
            Return "介護給付費単位数表標準マスタを取込み"
        End If

        Return "－"

    End Function

    ''' <summary>
    ''' OS名を返却
    ''' </summary>
    Private Function GetOSName() As String
        ' When envInfo gives nothing, the platform enum's name is shown instead, for example
        ' Win32NT.
        Return GetEnvironmentValue(AddressOf envInfo.GetOSName, Environment.OSVersion.Platform.ToString())
    End Function

    ''' <summary>
    ''' OSのバージョンを返却
    ''' </summary>
    Private Function GetOSVersion() As String
        ' The fallback is the four-part runtime version string, major.minor.build.revision.
        Return GetEnvironmentValue(AddressOf envInfo.GetOSVersion, Environment.OSVersion.Version.ToString())
    End Function

    ''' <summary>
    ''' Internet Explorerのバージョンを返却
    ''' </summary>
    Private Function GetIEVersion() As String
        ' There is no runtime source for this value, so the fallback is a plain dash.
        Return GetEnvironmentValue(AddressOf envInfo.GetIEVersion, "－")
    End Function

    ''' <summary>
    ''' Returns what EnvironmentInfo reads (WMI, registry). Only where that throws or gives nothing,
    ''' as where there is no WMI or no Internet Explorer key, the fallback is shown instead.
    ''' </summary>
    Private Function GetEnvironmentValue(ByVal query As Func(Of String), ByVal fallback As String) As String
        ' Any exception from the query is swallowed and handled like an empty result. For example,
        ' a query returning Nothing, returning an empty string, or throwing all end at the
        ' fallback. Only a non-empty value is passed through unchanged.
        Try
            Dim value As String = query()
            If Not String.IsNullOrEmpty(value) Then
                Return value
            End If
        Catch ex As Exception
            ' 取得できない環境では代替値を表示する
        End Try
        Return fallback
    End Function

    #End Region


End Class
End Namespace
