' Wraps the standard file-open and folder-browse dialogs, each shown modally over the caller's
' control, and reports the outcome through a SenderDialogInfo. The returned object keeps an empty
' path and a False result unless the user confirms with OK, so callers should test IsResult before
' using GetPath.
Imports System.Windows.Forms

Namespace UI.Sender
Public Class SenderCommonDialog
    ''' <summary>
    ''' ファイル選択ダイアログを表示します。
    ''' </summary>
    ''' <param name="control">呼び出し元コントロール</param>
    ''' <param name="path">初期フォルダ 省略可</param>
    ''' <returns>選択結果</returns>
    Public Shared Function ShowFileDialig(ByVal control As Control, Optional ByVal path As String = "") As SenderDialogInfo
        Dim dialog As New OpenFileDialog
        Dim dialogInfo As New SenderDialogInfo()
        dialog.InitialDirectory = path
        ' The single filter lists only files whose names match KY*.csv.
        dialog.Filter = "給付管理票ファイル(KY*.csv)|KY*.csv"

        If dialog.ShowDialog(control) = DialogResult.OK Then
            dialogInfo.SetPath(dialog.FileName)
            dialogInfo.SetResult(True)
        End If

        ' The dialog is disposed after its result is copied out, whether the user chose OK or
        ' cancelled.
        dialog.Dispose()

        Return dialogInfo
    End Function

    ''' <summary>
    ''' フォルダ選択ダイアログを表示します。
    ''' </summary>
    ''' <param name="control">呼び出し元コントロール</param>
    ''' <param name="path">初期フォルダ 省略可</param>
    ''' <returns>選択結果</returns>
    Public Shared Function ShowFolderFialog(ByVal control As Control, Optional ByVal path As String = "") As SenderDialogInfo
        Dim dialog As New FolderBrowserDialog
        Dim dialogInfo As New SenderDialogInfo()
        dialog.Description = "フォルダを指定してください。"
        dialog.RootFolder = Environment.SpecialFolder.Desktop
        dialog.SelectedPath = path

        If dialog.ShowDialog(control) = DialogResult.OK Then
            dialogInfo.SetPath(dialog.SelectedPath)
            dialogInfo.SetResult(True)
        End If

        dialog.Dispose()

        Return dialogInfo
    End Function
End Class
End Namespace
