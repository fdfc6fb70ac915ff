Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Archiver
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO

''' <summary>
''' 送付ファイル操作クラス
''' </summary>
''' <remarks>
''' 給付管理票用CSVファイル結合(SenderFileMergeForm)のマージ用フォルダ
''' (Work\Marge\、結合ファイル１は Work\Marge\1\、２は Work\Marge\2\)を操作します。
''' パスは末尾に「\」が付きます。
''' </remarks>
Public Class SenderFileManipulator

#Region "定数"
    ''' <summary>マージ用フォルダ名</summary>
    Private Const MARGEING_FOLDER As String = "Marge\"
    ''' <summary>結合ファイル１のフォルダ名</summary>
    Private Const MARGEING_FILE1_FOLDER As String = "1\"
    ''' <summary>結合ファイル２のフォルダ名</summary>
    Private Const MARGEING_FILE2_FOLDER As String = "2\"
#End Region

#Region "マージ用フォルダ"
    ''' <summary>
    ''' マージ用フォルダパスを取得する
    ''' </summary>
    Public Shared Function GetMargeingDirectory() As String
        ' The folder name is joined by plain concatenation, so the path is only well formed when
        ' the work directory already ends in a separator. The result always ends in "\" because
        ' the constant does.
        Return ApplicationInfo.GetInstance().GetWorkDirectory() & MARGEING_FOLDER
    End Function

    ''' <summary>
    ''' マージ用フォルダの結合ファイル１のフォルダパスを取得する
    ''' </summary>
    Public Shared Function GetMargeingFile1Directory() As String
        ' This relies on the trailing "\" from GetMargeingDirectory. For example, a merge folder
        ' of ...\Work\Marge\ gives ...\Work\Marge\1\.
        Return GetMargeingDirectory() & MARGEING_FILE1_FOLDER
    End Function

    ''' <summary>
    ''' マージ用フォルダの結合ファイル２のフォルダパスを取得する
    ''' </summary>
    Public Shared Function GetMargeingFile2Directory() As String
        Return GetMargeingDirectory() & MARGEING_FILE2_FOLDER
    End Function

    ''' <summary>
    ''' マージ用フォルダが存在するか
    ''' </summary>
    Public Shared Function IsExistMargeingDirectory() As Boolean
        Return System.IO.Directory.Exists(GetMargeingDirectory())
    End Function

    ''' <summary>
    ''' マージ用フォルダ(結合ファイル１・２のフォルダを含む)を作成する
    ''' </summary>
    Public Shared Sub CreateMargeingDirectory()
        ' The parent merge folder is created before the subfolders 1\ and 2\ that sit inside it.
        ' These subfolders are the targets that the form passes to CopyFile and ExtractArchive.
        FileManipulator.CreateFolder(GetMargeingDirectory())
        FileManipulator.CreateFolder(GetMargeingFile1Directory())
        FileManipulator.CreateFolder(GetMargeingFile2Directory())
    End Sub

    ''' <summary>
    ''' マージ用フォルダを中身ごと削除する
    ''' </summary>
    Public Shared Sub DeleteMargeingDirectory()
        ' The True argument removes the folder with its contents: both subfolders and anything
        ' copied or extracted into them.
        FileManipulator.DeleteFolder(GetMargeingDirectory(), True)
    End Sub
#End Region

#Region "ファイル操作"
    ''' <summary>
    ''' ファイルをフォルダへコピーする(同名のファイルは上書き)
    ''' </summary>
    ''' <param name="filePath">コピー元ファイルパス</param>
    ''' <param name="directory">コピー先フォルダ</param>
    Public Shared Sub CopyFile(ByVal filePath As String, ByVal directory As String)
        ' The single path is wrapped in a one-element array because the helper takes a list of
        ' files. True is the overwrite flag from the summary.
        FileManipulator.CopyFiles(New String() {filePath}, directory, True)
    End Sub

    ''' <summary>
    ''' 書庫(LZH)の場合、フォルダへ解凍する。書庫でなければ何もしない
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <param name="directory">解凍先フォルダ</param>
    Public Shared Sub ExtractArchive(ByVal filePath As String, ByVal directory As String)
        ' Only the lowercased extension is compared, so a file whose name lacks the LZH extension
        ' is never extracted. Any other file passes through with nothing done.
        If System.IO.Path.GetExtension(filePath).ToLower().Equals(CommonConst.LZH_FILE_EXTENTION) Then
            ' Each call gets a new archiver. Any extraction failure surfaces as an
            ' ArchiveException thrown by LzhArchiver.
            ArchiverFactory.GetLzhArchiver().ExtractArchive(filePath, directory)
        End If
    End Sub

    ''' <summary>
    ''' フォルダにファイルが存在するか
    ''' </summary>
    ''' <param name="fileName">ファイル名</param>
    ''' <param name="directory">フォルダパス</param>
    Public Shared Function IsExistFile(ByVal fileName As String, ByVal directory As String) As Boolean
        ' AddSeparator lets callers pass the folder with or without a trailing "\". For example,
        ' "C:\w" and "KY1.csv" check "C:\w\KY1.csv".
        Return System.IO.File.Exists(AddSeparator(directory) & fileName)
    End Function

    ''' <summary>
    ''' ファイル名から拡張子を取り除く(例：KY100404.lzh → KY100404)
    ''' </summary>
    ''' <param name="fileName">ファイル名</param>
    Public Shared Function DeleteExtension(ByVal fileName As String) As String
        ' Only the last extension is removed, so "a.b.lzh" gives "a.b". Any folder part of the
        ' path is dropped too.
        Return System.IO.Path.GetFileNameWithoutExtension(fileName)
    End Function

    ''' <summary>
    ''' パスの末尾に「\」が無ければ付ける
    ''' </summary>
    ''' <param name="path">パス</param>
    Public Shared Function AddSeparator(ByVal path As String) As String
        ' Both "\" and the platform's DirectorySeparatorChar count as a trailing separator. Where
        ' that character is "/", a path ending in "/" is returned unchanged. A null path throws
        ' here.
        If path.EndsWith("\") OrElse path.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            Return path
        End If
        ' Otherwise "\" is appended, whatever the platform.
        Return path & "\"
    End Function
#End Region

End Class
