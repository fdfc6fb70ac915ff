' Builds a support-information page from the data returned by SupportDao, writes it as an HTML
' file next to the executable and shows it in the embedded browser; the form also copies, prints
' and archives the same details and registers a serial number. On load and after serial-number
' entry, supportInfoEntity is refreshed first, then CreateHTML assembles head, style and body from
' it, WriteHTML replaces the file, and WebBrowser1 navigates to it. DocumentCompleted then wires
' the two homepage links to Element_Click, which opens the link text in an external browser. The
' clipboard summary and the log archive's text file use the same entity fields and
' GetMasterCondition. Printing runs on a worker thread while a modal progress form blocks the UI
' thread until the worker closes it.
Imports System.Text
Imports System.IO
Imports System.IO.Compression

Namespace UI.Menu
Public Class SupportForm


#Region "定数定義"
    ''' <summary>
    ''' サポート画面HTMLファイル
    ''' </summary>
    ''' <remarks></remarks>
    Private Const HtmlFileName As String = "Support.html"

    ''' <summary>
    ''' Field for inifile
    ''' </summary>
    ''' <remarks></remarks>
    Private Const FILE_COMMON As String = "Common"

    ''' <summary>
    ''' KDS_browser.ini名
    ''' </summary>
    ''' <remarks></remarks>
    Private Const FILE_KDSBROWSER_INI_NAME As String = "KDS_Browser.ini"
#End Region

#Region "フィールド宣言"
    ''' <summary>
    ''' アプリケーション情報を保持するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Private appInfo As Util.Info.ApplicationInfo = Util.Info.ApplicationInfo.GetInstance()

    ''' <summary>
    ''' PrintPreviewFormクラスのインスタンスを宣言する。
    ''' </summary>
    ''' <remarks></remarks>
    Private PrintPreviewForm As New PrintPreviewForm

    ''' <summary>
    ''' サポート情報エンティティ
    ''' </summary>
    ''' <remarks></remarks>
    Private supportInfoEntity As KDS_DL_SUPPORT.SupportInfoEntity

#End Region

#Region "デリゲート宣言"
    ''' <summary>
    ''' スレッド(例外通知用)デリゲート宣言
    ''' </summary>
    ''' <remarks></remarks>
    Private Delegate Sub ThrowExceptionsDelegate(ByVal ex As System.Exception)

    ''' <summary>
    ''' Void型デリゲートの定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Delegate Sub VoidDelegate()
#End Region


#Region "フォームロード処理"
    ''' <summary>
    ''' The entity must be loaded before CreateHTML runs, because CreateStyleCode and CreateBodyHTML
    ''' both read its fields. The page is shown before any DAO error message, so whatever values
    ''' came back are still displayed. The form needs an owner when shown, since the Finally block
    ''' dereferences Me.Owner to reset its cursor even if loading throws.
    ''' </summary>
    Private Sub SupportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim daoSupportObj As New KDS_DL_SUPPORT.SupportDao
            supportInfoEntity = New KDS_DL_SUPPORT.SupportInfoEntity
            ' The instance created on the line above is replaced by whatever SupportInfoGet
            ' returns; the field ends up holding only the DAO result.
            supportInfoEntity = daoSupportObj.SupportInfoGet()

            '画面表示
            Dim supportInfoHTML As String = CreateHTML()
            WriteHTML(supportInfoHTML)
            ' Navigate loads the file written just above, so WriteHTML must have finished and
            ' closed its stream before this call.
            WebBrowser1.Navigate(GetHTMLFilePath)

            '警告メッセージの表示
            '処理中、例外無いな例外発生した場合警告表示する
            If Not supportInfoEntity.ErrorCode = "" Then
                'メッセージ表示
                MDZ99999.GFnc_MessageFromDLL(supportInfoEntity.ErrorCode, supportInfoEntity.ErrorMessage, MessageBoxDefaultButton.Button1)
            End If

        Finally
            ' Runs on success and on exception alike, so the owner's cursor is always put back to
            ' the default.
            Me.Owner.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "HTML"

    ''' <summary>
    ''' サポート情報画面HTML文字列作成
    ''' </summary>
    ''' <returns>メニュー画面HTML文字列</returns>
    ''' <remarks></remarks>
    Private Function CreateHTML() As String
        ' Sections are joined in a fixed order: head, then the style block, then body. The style
        ' block is placed directly under the html element rather than inside head.
        Dim html As New StringBuilder
        html.Append("<html>" & System.Environment.NewLine)
        html.Append(CreateHeaderHTML())
        html.Append(CreateStyleCode())
        html.Append(CreateBodyHTML())
        html.Append("</html>")
        Return html.ToString
    End Function

    ''' <summary>
    ''' ヘッダーHTML文字列作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateHeaderHTML() As String
        Dim html As New StringBuilder
        html.Append("    <head>" & System.Environment.NewLine)
        html.Append("        <title>サポート</title>" & System.Environment.NewLine)
        html.Append("    </head>" & System.Environment.NewLine)
        Return html.ToString
    End Function

    ''' <summary>
    ''' CSS(スタイルシート)HTML文字列作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateStyleCode() As String
        Dim html As New StringBuilder
        'スタイルシート設定
        html.Append("    <style type='text/css'>" & System.Environment.NewLine)
        ' Column layout used by every table: .td-1 is the 120px label column with a lavender
        ' background, .td-2 the 330px white value column.
        html.Append("    body {" & System.Environment.NewLine)
        html.Append("        background-color: #eeeeee;" & System.Environment.NewLine)
        html.Append("        font-family:      'ＭＳ Ｐゴシック';" & System.Environment.NewLine)
        html.Append("        font-size:        12px;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    :link {" & System.Environment.NewLine)
        html.Append("        color:            #0000FF;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    :visited {" & System.Environment.NewLine)
        html.Append("        color:            #0000FF;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    table {" & System.Environment.NewLine)
        html.Append("        font-size:        12px;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    .td-1 {" & System.Environment.NewLine)
        html.Append("        text-align:       right;" & System.Environment.NewLine)
        html.Append("        width:            120px;" & System.Environment.NewLine)
        html.Append("        background-color: #CCCCFF;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    .td-2 {" & System.Environment.NewLine)
        html.Append("        text-align:       left;" & System.Environment.NewLine)
        html.Append("        width:            330px;" & System.Environment.NewLine)
        html.Append("        background-color: #FFFFFF;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    .td-3 {" & System.Environment.NewLine)
        html.Append("        text-align:       left;" & System.Environment.NewLine)
        'TFS1956対応02-01 START
        If String.IsNullOrEmpty(Me.supportInfoEntity.SerialNo) Then
            ' The red .td-3 class changes width with the serial number: null or empty gives 330px,
            ' the same as .td-2, and a non-empty value gives 340px.
            html.Append("        width:            330px;" & System.Environment.NewLine)
        Else
            html.Append("        width:            340px;" & System.Environment.NewLine)
        End If
        html.Append("        background-color: #FFFFFF;" & System.Environment.NewLine)
        html.Append("        color:            #FF0000;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        'TFS1956対応02-01 END
        html.Append("    .td-hd {" & System.Environment.NewLine)
        ' .td-hd styles the blue title cell that spans both columns at the top of each table.
        html.Append("        font-size:        15px;" & System.Environment.NewLine)
        html.Append("        text-align:       center;" & System.Environment.NewLine)
        html.Append("        width:            430px;" & System.Environment.NewLine)
        html.Append("        background-color: #335ADC;" & System.Environment.NewLine)
        html.Append("        color:            #FFFFFF;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    .td-list {" & System.Environment.NewLine)
        html.Append("        text-align:       left;" & System.Environment.NewLine)
        html.Append("        width:            356px;" & System.Environment.NewLine)
        html.Append("        background-color: #FFFFFF;" & System.Environment.NewLine)
        html.Append("    }" & System.Environment.NewLine)
        html.Append("    </style>" & System.Environment.NewLine)
        Return html.ToString
    End Function

    ''' <summary>
    ''' ボディ部分HTML文字列作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateBodyHTML() As String
        Dim html As New StringBuilder
        ' Returning false from the context-menu and select-start handlers stops right-click menus
        ' and text selection inside the page.
        html.Append("    <body oncontextmenu='return false' onselectstart='return false'>" & System.Environment.NewLine)
        html.Append("        <div align='center'>" & System.Environment.NewLine)

        'シリアルナンバー
        html.Append("        <table border='1'>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-hd' colspan='2'>シリアルナンバー</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>シリアルナンバー</td>" & System.Environment.NewLine)
        ' A null or empty SerialNo shows the fixed text 未設定 in the red .td-3 cell. Any other
        ' value, for example "AB12", is placed as-is in a normal .td-2 cell.
        If supportInfoEntity.SerialNo Is Nothing OrElse String.Empty.Equals(supportInfoEntity.SerialNo) Then
            html.Append("                <td class='td-3'>未設定</td>" & System.Environment.NewLine)
        Else
            ' Entity values are concatenated into the markup without HTML encoding, so characters
            ' such as < or & in them become part of the page markup. The same applies to every
            ' field inserted below.
            html.Append("                <td class='td-2'>" & supportInfoEntity.SerialNo & "</td>" & System.Environment.NewLine)
        End If
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("        </table>" & System.Environment.NewLine)
        html.Append("        <br>" & System.Environment.NewLine)

        '問い合わせ先情報
        html.Append("        <table border='1'>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-hd' colspan='2'>お問い合わせ先</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>電話番号</td>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'>" & supportInfoEntity.Tel & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>FAX番号</td>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'>" & supportInfoEntity.Fax & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>E-Mail</td>" & System.Environment.NewLine)
        ' The e-mail address serves both as the mailto target and as the visible link text.
        html.Append("                <td class='td-2'><a href='mailto:" & supportInfoEntity.Email & "' target='_blank'>" & supportInfoEntity.Email & "</a></td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("        </table>" & System.Environment.NewLine)
        html.Append("        <br>" & System.Environment.NewLine)

        '環境情報
        html.Append("        <table border='1'>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-hd' colspan='2'>環境情報</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        ' rowspan='2' makes the OS label cover two value rows: the OS name in the first and
        ' ServicePack in the second.
        html.Append("                <td class='td-1' rowspan='2'>OS</td>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'>" & supportInfoEntity.OS & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'>" & supportInfoEntity.ServicePack & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>ブラウザ(バージョン)</td>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'>" & supportInfoEntity.BrowserInfo & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        ' The transmission-software version row appears only when IsInstalledDenso is true. The
        ' clipboard copy and the environment file test the same condition, so all three outputs
        ' list the same rows.
        If appInfo.IsInstalledDenso() Then
            html.Append("            <tr>" & System.Environment.NewLine)
            html.Append("                <td class='td-1'>伝送通信ソフト</td>" & System.Environment.NewLine)
            html.Append("                <td class='td-2'>" & supportInfoEntity.Kaigo_D_Version & "</td>" & System.Environment.NewLine)
            html.Append("            </tr>" & System.Environment.NewLine)
        End If
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>簡易入力ソフト</td>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'>" & supportInfoEntity.Kaigo_L_Version & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>マスタの利用</td>" & System.Environment.NewLine)
        ' GetMasterCondition queries the master controller again each time the body is rebuilt, so
        ' the row reflects the import state at render time.
        html.Append("                <td class='td-2'>" & GetMasterCondition() & "</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("        </table>" & System.Environment.NewLine)
        html.Append("        <br>" & System.Environment.NewLine)

        'ホームページ
        html.Append("        <table border='1'>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-hd' colspan='2'>ホームページ</td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>介護伝送ソフト<br>ヘルプデスク</td>" & System.Environment.NewLine)
        ' Both homepage links use href='#' plus an id. The actual opening happens in the click
        ' handlers attached in DocumentCompleted, which read this link text back as the URL, so
        ' the stored address must be something the browser launcher can open.
        html.Append("                <td class='td-2'><a id =""link_help"" href='#'>" & supportInfoEntity.SoftwareHPAdress & "</a></td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("            <tr>" & System.Environment.NewLine)
        html.Append("                <td class='td-1'>介護給付費単位数表<br>標準マスタ　ご案内</td>" & System.Environment.NewLine)
        html.Append("                <td class='td-2'><a id =""link_master"" href='#'>" & supportInfoEntity.MasterHPAdress & "</a></td>" & System.Environment.NewLine)
        html.Append("            </tr>" & System.Environment.NewLine)
        html.Append("        </table>" & System.Environment.NewLine)

        html.Append("        </div>" & System.Environment.NewLine)
        html.Append("    </body>" & System.Environment.NewLine)
        Return html.ToString
    End Function

    ''' <summary>
    ''' 書き込み処理
    ''' </summary>
    ''' <param name="html">HTML文字列</param>
    ''' <remarks></remarks>
    Private Sub WriteHTML(ByVal html As String)
        ' Writes the page to the fixed path from GetHTMLFilePath, removing any earlier copy first
        ' so each render fully replaces the previous file.
        Dim sw As StreamWriter = Nothing
        Try
            Dim path As String = GetHTMLFilePath()
            If File.Exists(path) Then
                File.Delete(path)
            End If
            ' Encoding.UTF8 writes a byte-order mark. The page head declares no charset, so that
            ' mark is the only encoding hint for the Japanese text.
            sw = New StreamWriter(File.Create(path), System.Text.Encoding.UTF8)
            sw.Write(html)
        Finally
            ' Closing the writer also closes the underlying FileStream and releases the file
            ' before the browser reads it. The Nothing check covers a failure before the writer
            ' was created.
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' サポート情報画面HTMLファイルパスの取得
    ''' </summary>
    ''' <returns>サポート情報画面HTMLファイルパス</returns>
    ''' <remarks></remarks>
    Private Function GetHTMLFilePath() As String
        ' The page lives in the application's startup folder, so that folder must be writable for
        ' WriteHTML to succeed.
        Return Application.StartupPath & "\" & HtmlFileName
    End Function
#End Region

#Region "閉じる処理"
    ''' <summary>
    ''' 閉じる処理
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Me.Close()
    End Sub
#End Region

#Region "マスタ取込状況の取得"
    ''' <summary>
    ''' マスタ取込状況の取得処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetMasterCondition() As String
        ' Returns one line describing which master data is in use. A trial-master import takes
        ' precedence over the standard master, and "－" is returned when neither is imported. Both
        ' flags are queried up front even though at most one is used.
        Dim masterCondition As String

        Dim controller As New Controller.Master.ServiceMasterController
        Dim strIssued As String = ""
        ' strIssued is passed in empty and read afterwards, so the trial check is expected to fill
        ' it with the issue date used in the label.
        Dim tryMasterFlag As Boolean = controller.IsImportedForTry2(strIssued)
        Dim firstMasterFlag As Boolean = controller.IsImported(True)

        If tryMasterFlag Then
            ' The issue date is formatted by DateUtil and wrapped as （…版）, and the result is
            ' inserted between the trial-master text and the を取込み suffix.
            Dim strIssued2 As String = "（" & Util.DateUtil.ToImportJapaneseMonthSupport(strIssued) & "版）"
            masterCondition = "試用版単位数マスタ" & strIssued2 & "を取込み"

        ElseIf firstMasterFlag Then
            ' For the standard master the date comes from GetImportedDateOfCareService rather than
            ' from strIssued, and the version suffix is placed after the sentence.
            Dim strIssued2 As String = "（" & Util.DateUtil.ToImportJapaneseMonthSupport(controller.GetImportedDateOfCareService()) & "版）"
            masterCondition = "介護給付費単位数表標準マスタを取込み" & strIssued2
        Else
            masterCondition = "－"
        End If

        Return masterCondition
    End Function
#End Region

#Region "環境情報コピー処理"
    ''' <summary>
    ''' 環境情報をコピーする
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click
        ' Builds the same plain-text summary that CreateEnvironmentInfoFile writes. SerialNo is
        ' appended raw, so an empty serial gives an empty value here rather than the 未設定 shown on
        ' the page.
        Dim environmentInfo As New StringBuilder
        environmentInfo.Append("環境情報" & System.Environment.NewLine)
        environmentInfo.Append("シリアルナンバー    :" & supportInfoEntity.SerialNo & System.Environment.NewLine)
        environmentInfo.Append("OS                  :" & supportInfoEntity.OS & " " & supportInfoEntity.ServicePack & System.Environment.NewLine)
        environmentInfo.Append("ブラウザ(バージョン):" & supportInfoEntity.BrowserInfo & System.Environment.NewLine)
        If appInfo.IsInstalledDenso Then
            environmentInfo.Append("伝送通信ソフト      :" & supportInfoEntity.Kaigo_D_Version & System.Environment.NewLine)
        End If
        environmentInfo.Append("簡易入力ソフト      :" & supportInfoEntity.Kaigo_L_Version & System.Environment.NewLine)
        environmentInfo.Append("マスタの利用        :" & GetMasterCondition() & System.Environment.NewLine)
        ' The clipboard is set from the UI thread that runs this click handler; the confirmation
        ' message follows.
        Clipboard.SetDataObject(environmentInfo.ToString)
        MessageBoxViewer.ShowDialog("IK0003")
    End Sub
#End Region

#Region "印刷処理"
    ''' <summary>
    ''' 印刷ボタンをクリック
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click

        '印刷スレッドの作成と開始
        Dim PrintThread As New System.Threading.Thread(AddressOf PrintReport)
        ' Printing runs on a worker thread while ShowDialog below blocks this handler. The worker
        ' closes the preview form when it is done, which ends the modal wait. The window handle is
        ' created first so that the worker always marshals its close onto this thread.
        Dim previewHandle As IntPtr = PrintPreviewForm.Handle
        ' The worker is started before ShowDialog, and ShowDialog does not return until
        ' PrintReport closes the progress form.
        PrintThread.Start()

        '処理中画面表示(モード[表示]なので、処理は一時停止)
        PrintPreviewForm.ShowDialog()

        ' Once the modal form has closed, pending window messages are pumped before the handler
        ' returns.
        Application.DoEvents()
        Return

    End Sub

    ''' <summary>
    ''' 帳票スレッド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintReport()

        ' Runs on the worker thread. A printing exception is not thrown here: it is posted to the
        ' UI thread through BeginInvoke, where onThrowException rethrows it carrying only the
        ' original message. Execution then falls through to the close step, so the progress form
        ' is closed on success and on failure alike. Because both calls are posted in order, the
        ' exception callback is queued ahead of the close.
        Try

            Dim rptObj As New Print.SupportReportPrint
            rptObj.Print()

        Catch ex As Exception
            If PrintPreviewForm.InvokeRequired = True Then
                ' スレッドの例外発生処理をボタンクリックのメインスレッドに返す
                PrintPreviewForm.BeginInvoke(New ThrowExceptionsDelegate(AddressOf onThrowException), ex)
            Else
                'ボタンクリックスレッドの例外発生処理
                Throw ex
            End If
        End Try

        '処理中画面のクローズ
        If PrintPreviewForm.InvokeRequired = True Then
            ' スレッドからメインスレッドの印刷中フォームを操作
            PrintPreviewForm.BeginInvoke(New VoidDelegate(AddressOf PrintPreviewFormClose))
        Else
            '処理中画面のクローズ
            PrintPreviewForm.Close()
        End If

    End Sub

    ''' <summary>
    ''' スレッドのExceptionをクラス変数にコピーする。
    ''' </summary>
    ''' <param name="ex"></param>
    ''' <remarks></remarks>
    Public Sub onThrowException(ByVal ex As System.Exception)
        '例外スロウ
        Throw New System.Exception(ex.Message)
    End Sub

    ''' <summary>
    ''' 処理中画面を閉じる
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintPreviewFormClose()
        ' Called on the UI thread through BeginInvoke; closing the modal form lets ShowDialog in
        ' btn_Print_Click return.
        Me.PrintPreviewForm.Close()
    End Sub

#End Region

#Region "シリアルナンバー登録処理"
    ''' <summary>
    ''' シリアルナンバー登録処理
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn_SerialNo_Click(sender As Object, e As EventArgs) Handles btn_SerialNo.Click
        ' The entity is re-read and the page rebuilt whether or not the dialog saved anything, so
        ' the display always matches what SupportInfoGet returns afterwards. As in the load
        ' handler, Finally requires an owner.
        Try
            Dim form As New SerialNoForm
            Dim daoSupportObj As New KDS_DL_SUPPORT.SupportDao
            Dim supportInfoHTML As String = String.Empty

            '入力画面
            form.ShowDialog(True)
            ' The entry form is disposed as soon as its modal loop ends; any value it stored is
            ' picked up by the reload that follows.
            form.Dispose()

            supportInfoEntity = New KDS_DL_SUPPORT.SupportInfoEntity
            supportInfoEntity = daoSupportObj.SupportInfoGet()

            '画面表示
            supportInfoHTML = CreateHTML()
            WriteHTML(supportInfoHTML)
            WebBrowser1.Navigate(GetHTMLFilePath)

        Finally
            Me.Owner.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "ログファイル採取処理"
    ''' <summary>
    ''' After a folder is chosen, the work directory is recreated and filled with the environment
    ''' file and a copy of the log folder. It is then zipped into the chosen folder and removed.
    ''' Cancelling the dialog skips all of it.
    ''' </summary>
    Private Sub btn_LogFile_Click(sender As Object, e As EventArgs) Handles btn_LogFile.Click
        Dim ofdResultFiles As New System.Windows.Forms.FolderBrowserDialog
        ofdResultFiles.SelectedPath = String.Empty
        ofdResultFiles.ShowNewFolderButton = False
        ofdResultFiles.Description = "保存先のフォルダを選択して下さい。"
        Dim saveResultPath As String = String.Empty


        If (ofdResultFiles.ShowDialog() = DialogResult.OK) Then
            ' Guarantees a trailing separator before the archive name is appended. For example,
            ' D:\Logs becomes D:\Logs\, and a path that already ends in \ is kept unchanged.
            If ofdResultFiles.SelectedPath.EndsWith("\") = False Then
                saveResultPath = ofdResultFiles.SelectedPath & "\"
            Else
                saveResultPath = ofdResultFiles.SelectedPath
            End If

            'ログフォルダ作成
            CreateDirectory()

            '環境情報ファイル作成
            CreateEnvironmentInfoFile()

            'ログフォルダ配下をコピー
            LogArchive.CopyFiles(Util.Info.ApplicationInfo.GetInstance().GetLogDirectory(), LogArchive.GetWorkDirectory(), True)


            'zipファイル作成
            Dim sourceName As String = LogArchive.GetWorkDirectory()
            ' The archive is named from GetLogArchiveName plus .zip inside the chosen folder.
            Dim destinationName As String = saveResultPath & LogArchive.GetLogArchiveName() & ".zip"

            ' ZipFile.CreateFromDirectory throws if the destination file already exists, so an
            ' earlier archive with the same name is deleted first.
            If (File.Exists(destinationName) = True) Then
                File.Delete(destinationName)
            End If

            ' With includeBaseDirectory set to True, every entry sits under the work folder's own
            ' name. Entry names are encoded in Shift_JIS, so the Japanese file name 環境情報.txt is
            ' stored in that code page rather than UTF-8.
            ZipFile.CreateFromDirectory(sourceName, destinationName, CompressionLevel.Optimal, True, Encoding.GetEncoding("Shift_JIS"))

            'フォルダ削除
            LogArchive.DeleteWorkDirectory()

            '完了メッセージ
            Dim prms(1) As String
            ' The message receives the archive file name and the folder as the user selected it,
            ' without the separator added above.
            prms(0) = LogArchive.GetLogArchiveName() & ".zip"
            prms(1) = ofdResultFiles.SelectedPath
            MessageBoxViewer.ShowDialog("IK0005", prms)
            ofdResultFiles = Nothing
        End If
    End Sub


    ''' <summary>
    ''' ディレクトリ作成処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateDirectory()

        'ワークディレクトリが既に存在する場合、削除する
        If (LogArchive.IsExistWorkDirectory() = True) Then
            ' Deleting a leftover work directory first keeps files from an earlier run out of the
            ' new archive.
            LogArchive.DeleteWorkDirectory()
        End If

        LogArchive.CreateWorkOfficeDirectory()


    End Sub


    ''' <summary>
    ''' 環境情報ファイル登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateEnvironmentInfoFile()

        ' Same lines and same IsInstalledDenso condition as btn_Copy_Click, so the archived text
        ' matches what the copy button puts on the clipboard.
        Dim environmentInfo As New StringBuilder

        '環境情報作成
        environmentInfo.Append("環境情報" & System.Environment.NewLine)
        environmentInfo.Append("シリアルナンバー    :" & supportInfoEntity.SerialNo & System.Environment.NewLine)
        environmentInfo.Append("OS                  :" & supportInfoEntity.OS & " " & supportInfoEntity.ServicePack & System.Environment.NewLine)
        environmentInfo.Append("ブラウザ(バージョン):" & supportInfoEntity.BrowserInfo & System.Environment.NewLine)
        If appInfo.IsInstalledDenso Then
            environmentInfo.Append("伝送通信ソフト      :" & supportInfoEntity.Kaigo_D_Version & System.Environment.NewLine)
        End If
        environmentInfo.Append("簡易入力ソフト      :" & supportInfoEntity.Kaigo_L_Version & System.Environment.NewLine)
        environmentInfo.Append("マスタの利用        :" & GetMasterCondition() & System.Environment.NewLine)

        '環境情報ファイル作成
        Dim fileName As String = "環境情報.txt"
        ' The file name is appended directly to GetWorkDirectory, so that path has to end with a
        ' separator. The work directory must already exist, which CreateDirectory ensures in the
        ' log-collection flow.
        Dim outputPath As String = LogArchive.GetWorkDirectory() & fileName
        If (File.Exists(outputPath) = True) Then
            'ファイルが存在する場合は削除
            File.Delete(outputPath)
        End If

        '環境情報ファイルの作成
        LogArchive.CreateEnvironmentInfoFile(outputPath, environmentInfo)


    End Sub

#End Region

#Region "HTMLドキュメント完了したイベント"
    ''' <summary>
    ''' web Documentが完了する
    ''' 処理内容
    ''' 　web Documentが完了したときhtml経由アクセスイベントを作成する
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' Fires after each navigation to the generated page. It connects the two href='#' links to
        ' managed click handlers, and an element that is not found is skipped.
        Dim viewhtml As HtmlDocument = WebBrowser1.Document
        'マスタのリンクオブジェクト
        Dim linkObj As HtmlElement = viewhtml.GetElementById("link_master")
        If linkObj IsNot Nothing Then
            ' Detaching before attaching leaves at most one handler of each kind on the element if
            ' this event fires more than once for the same document.
            linkObj.DetachEventHandler("onclick", AddressOf MasterHP_Click)
            linkObj.AttachEventHandler("onclick", AddressOf MasterHP_Click)
        End If

        linkObj = viewhtml.GetElementById("link_help")
        If linkObj IsNot Nothing Then
            linkObj.DetachEventHandler("onclick", AddressOf link_help_Click)
            linkObj.AttachEventHandler("onclick", AddressOf link_help_Click)
        End If
    End Sub

    ''' <summary>
    ''' 介護伝送ソフトヘルプデスクのエレメントクリック
    ''' </summary>
    Private Sub link_help_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The link's inner text is the address written by CreateBodyHTML, and it is passed on as
        ' the URL to open.
        Dim target As String = WebBrowser1.Document.GetElementById("link_help").InnerHtml.ToString()

        Element_Click(target)
    End Sub

    ''' <summary>
    ''' 共通エレメントクリックで使用
    ''' </summary>
    ''' <param name="url"></param>
    ''' <remarks></remarks>
    Private Sub Element_Click(ByVal url As String)
        ' Opens the URL according to the string from BrowserUtil.GetBrowser. If the string
        ' contains 既定ブラウザ, the URL goes to Process.Start for the shell to open. Otherwise the text
        ' before the first comma is taken as the executable and the URL as its argument, for
        ' example "path\app.exe,Name".
        Dim p As New System.Diagnostics.Process
        Dim browserCondition As String = Util.BrowserUtil.GetBrowser()

        Try
            Dim blnIsDefault As Boolean = browserCondition.Contains("既定ブラウザ")
            If blnIsDefault Then
                '既定ブラウザが選択されている場合、既定ブラウザでURLを表示する
                Process.Start(url)
            Else
                'URLを表示する
                p.StartInfo.FileName = browserCondition.Split(","c)(0)
                ' The URL is passed unquoted as the only command-line argument.
                p.StartInfo.Arguments = url
                p.StartInfo.Verb = "open"
                p.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                p.Start()
            End If
        Catch
            ' Any start failure lands here, and the message depends on the browser string. The
            ' default-browser case shows EK0004 with 既定ブラウザ. A string containing EK0005 or EK0006
            ' is itself a message code and is shown directly; such a string reaches this point
            ' because the Else branch tries to run it as a file name. In any other case, the
            ' second comma-separated field names the browser in EK0004.
            Dim param(0) As String
            If browserCondition.Contains("既定ブラウザ") Then
                param(0) = "既定ブラウザ"
                MessageBoxViewer.ShowDialog("EK0004", param)
            ElseIf browserCondition.Contains("EK0005") OrElse browserCondition.Contains("EK0006") Then
                MessageBoxViewer.ShowDialog(browserCondition)
            Else
                'ブラウザ指定が誤っている場合、EK0004メッセージを表示する
                param(0) = browserCondition.Split(","c)(1)
                MessageBoxViewer.ShowDialog("EK0004", param)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 介護給付費単位数表標準マスタご案内エレメントクリック
    ''' </summary>
    Private Sub MasterHP_Click(ByVal sender As Object, ByVal e As EventArgs)
        'マスタのリンク文字列
        Dim target As String = WebBrowser1.Document.GetElementById("link_master").InnerHtml.ToString()

        ' The master-guide link is handled exactly like the help-desk link, using its own inner
        ' text as the URL.
        Element_Click(target)
    End Sub
#End Region

   
End Class
End Namespace
