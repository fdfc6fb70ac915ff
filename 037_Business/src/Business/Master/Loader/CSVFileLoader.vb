' Opens a master CSV file for reading once it exists, has a .csv extension in any letter case, and
' passes the subclass's own check; each failed built-in check is logged with the path before being
' thrown.
Imports System.IO
Imports Util.Logger

Namespace Business.Master.Loader
    Public MustInherit Class CSVFileLoader

        ''' <summary>
        ''' ファイルロードメソッド
        ''' </summary>
        ''' <param name="filePath">ファイルパス</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function LoadFile(ByVal filePath As String) As StreamReader

            ' ファイルの存在チェック
            If (File.Exists(filePath) = False) Then
                Dim ex As FileNotFoundException = New FileNotFoundException(filePath & " ファイルが見つかりません。")
                LogUtil.WriteLog(ex, "ファイルパス:" & filePath)
                Throw ex
            End If

            'CSV形式判定用
            Dim fileInfo As FileInfo = New FileInfo(filePath)
            If (fileInfo.Extension.ToLower.Equals(".csv") = False) Then
                Dim ex As InvalidFileException = New InvalidFileException(filePath & " は CSV ファイルではありません。")
                LogUtil.WriteLog(ex, "ファイルパス:" & filePath)
                Throw ex
            End If

            ' Subclasses run here only with an existing .csv path; any exception they throw stops
            ' the reader from being opened.
            CheckMasterFile(filePath)

            ' The caller receives the open reader and must close it.
            Return New StreamReader(filePath, System.Text.Encoding.Default)
        End Function

        Public MustOverride Sub CheckMasterFile(filePath As String)
    End Class
End Namespace
