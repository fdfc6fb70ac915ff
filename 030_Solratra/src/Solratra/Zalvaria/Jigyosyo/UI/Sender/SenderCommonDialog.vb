' Shows the standard open-file and folder-browser dialogs and reports the choice as a
' SenderDialogInfo. Both methods follow the same path: preset the start location, show the dialog
' modally over the given control, copy the chosen path and a true result only on OK, then dispose
' the dialog. On cancel the returned object keeps its empty path and false result, so callers
' should check IsResult before using GetPath.
Imports System.IO
Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
''' <summary>
''' ファイル ダイアログ クラスです。
''' </summary>
''' <remarks></remarks>
Public Class SenderCommonDialog
    ''' <summary>
    ''' ファイルを開くダイアログで給付管理票ファイル(KY*.csv; KY*.lzh)のみ
    '''表示し、ユーザの選択したファイル情報を取得するメソッドです｡
    ''' </summary>
    ''' <param name="control">レシーバ</param>
    ''' <param name="path">検索パス ※省略可、デフォルトは空文字</param>
    ''' <returns>ファイルダイアログ情報オブジェクト</returns>
    ''' <remarks>ファイルダイアログで選択されたファイルパスを
    ''' プロパティとして持ったファイルダイアログ情報オブジェクトを返します。
    ''' </remarks>
    Public Shared Function ShowFileDialig(ByVal control As Control, Optional ByVal path As String = "") As SenderDialogInfo
        Dim dialog As New OpenFileDialog
        Dim dialogInfo As New SenderDialogInfo

        ' デフォルトディレクトリを設定する
        dialog.InitialDirectory = path
        ' The text before the bar is the label the user sees; the part after it limits the list to
        ' names starting with KY and ending in .csv or .lzh.
        dialog.Filter = "給付管理票ファイル(KY*.csv; KY*.lzh)|KY*.csv; KY*.lzh"

        ' ダイアログ表示
        If dialog.ShowDialog(control) = DialogResult.OK Then
            dialogInfo.SetPath(dialog.FileName)
            dialogInfo.SetResult(True)
        End If

        ' ダイアログのインスタンスを破棄する
        dialog.Dispose()

        Return dialogInfo
    End Function

    ''' <summary>
    ''' フォルダを選択するダイアログを表示し、
    ''' ユーザの選択したフォルダ情報を取得するメソッドです。
    ''' </summary>
    ''' <param name="control">レシーバ</param>
    ''' <param name="path">検索パス　※省略可、デフォルトは空文字</param>
    ''' <returns>ファイルダイアログ情報オブジェクト</returns>
    ''' <remarks>ファイルダイアログで選択されたフォルダパスを
    ''' プロパティとして持ったファイルダイアログ情報オブジェクトを返します。
    ''' </remarks>
    Public Shared Function ShowFolderFialog(ByVal control As Control, Optional ByVal path As String = "") As SenderDialogInfo
        Dim dialog As New FolderBrowserDialog
        Dim dialogInfo As New SenderDialogInfo

        dialog.Description = "フォルダを指定してください。"
        ' Browsing starts from the desktop root, and SelectedPath presets the folder shown as
        ' selected.
        dialog.RootFolder = Environment.SpecialFolder.Desktop
        dialog.SelectedPath = path
        ' ダイアログ表示
        If dialog.ShowDialog(control) = DialogResult.OK Then
            dialogInfo.SetPath(dialog.SelectedPath)
            dialogInfo.SetResult(True)
        End If

        ' ダイアログのインスタンスを破棄する
        dialog.Dispose()

        Return dialogInfo
    End Function
End Class
End Namespace
