Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO

''' <summary>
''' 送信用アプリケーション情報クラス
''' </summary>
''' <remarks>
''' 送付ファイルの作業フォルダ(Work\Sender\ログイン事業所番号\)と、
''' 伝送ソフトのデータ作成フォルダ(kaigo_d\DataSend\ログイン事業所番号\ と
''' kaigo_d\DataSendInternet\ログイン事業所番号\)を管理します。
''' パスは末尾に「\」が付きます(呼出元はファイル名をそのまま連結します)。
''' </remarks>
Public Class SenderApplicationInfo

#Region "定数"
    ''' <summary>送信用作業フォルダ名</summary>
    Private Const SENDER_WORK_FOLDER As String = "Sender\"
    ''' <summary>上書き前のファイルを退避するフォルダ名</summary>
    Private Const TEMP_FOLDER As String = "Temp\"
    ''' <summary>インターネット伝送用データ作成フォルダ(伝送ソフトのDataSendと同じ階層)</summary>
    Private Const DATA_SEND_INTERNET_FOLDER As String = "\..\kaigo_d\DataSendInternet\"
#End Region

#Region "作業フォルダ"
    ''' <summary>
    ''' ログイン事業所の作業フォルダパスを取得する
    ''' </summary>
    ''' <returns>作業フォルダパス</returns>
    Public Shared Function GetWorkOfficeDirectory() As String
        ' The path is the work folder, then "Sender\", then the last login number and "\". The
        ' login number is read again on every call, so the path follows a change of login.
        Return ApplicationInfo.GetInstance().GetWorkDirectory() & SENDER_WORK_FOLDER & GetLoginOfficeFolder()
    End Function

    ''' <summary>
    ''' ログイン事業所の退避フォルダパスを取得する
    ''' </summary>
    ''' <returns>退避フォルダパス</returns>
    Public Shared Function GetWorkOfficeTempDirectory() As String
        ' The temp folder sits inside the office work folder, so deleting the work folder also
        ' removes any files saved there.
        Return GetWorkOfficeDirectory() & TEMP_FOLDER
    End Function

    ''' <summary>
    ''' 作業フォルダが存在するか
    ''' </summary>
    Public Shared Function IsExistWorkOfficeDirectory() As Boolean
        ' Only the office work folder is checked. The temp folder inside it may still be missing.
        Return System.IO.Directory.Exists(GetWorkOfficeDirectory())
    End Function

    ''' <summary>
    ''' 作業フォルダ(退避フォルダを含む)を作成する
    ''' </summary>
    Public Shared Sub CreateWorkOfficeDirectory()
        ' The office folder is created before the temp folder inside it.
        FileManipulator.CreateFolder(GetWorkOfficeDirectory())
        FileManipulator.CreateFolder(GetWorkOfficeTempDirectory())
    End Sub

    ''' <summary>
    ''' 作業フォルダを中身ごと削除する
    ''' </summary>
    Public Shared Sub DeleteWorkOfficeDirectory()
        ' This also removes the temp folder. After this call, MoveTempFiles has nothing left to
        ' restore.
        FileManipulator.DeleteFolder(GetWorkOfficeDirectory(), True)
    End Sub

    ''' <summary>
    ''' 退避フォルダのファイルを保存先へ戻す(送付ファイル作成に失敗した時、上書きしたファイルを元に戻す)
    ''' </summary>
    ''' <param name="path">保存先フォルダ</param>
    ''' <param name="pattern">対象ファイルの検索パターン(例：*.csv)</param>
    Public Shared Sub MoveTempFiles(ByVal path As String, ByVal pattern As String)
        ' When no files were ever saved, the temp folder may not exist. Returning here avoids
        ' searching a folder that isn't there.
        If Not System.IO.Directory.Exists(GetWorkOfficeTempDirectory()) Then
            Return
        End If
        ' Only files in the temp folder that match the pattern are moved back to the target
        ' folder; other files stay where they are.
        FileManipulator.MoveFiles(FileManipulator.FindFiles(GetWorkOfficeTempDirectory(), pattern), path, True)
    End Sub
#End Region

#Region "データ作成フォルダ(伝送ISDN)"
    ''' <summary>
    ''' ログイン事業所のデータ作成フォルダパスを取得する
    ''' </summary>
    Public Shared Function GetDataSendOfficeDirectory() As String
        ' The login folder is joined straight onto the directory from ApplicationInfo, with no
        ' separator added between them.
        Return ApplicationInfo.GetInstance().GetDataSendDirectory() & GetLoginOfficeFolder()
    End Function

    ''' <summary>
    ''' データ作成フォルダが存在するか
    ''' </summary>
    Public Shared Function IsDataSendOfficeDirectory() As Boolean
        Return System.IO.Directory.Exists(GetDataSendOfficeDirectory())
    End Function

    ''' <summary>
    ''' データ作成フォルダを作成する
    ''' </summary>
    Public Shared Sub CreateDataSendOfficeDirectory()
        FileManipulator.CreateFolder(GetDataSendOfficeDirectory())
    End Sub
#End Region

#Region "データ作成フォルダ(伝送インターネット)"
    ''' <summary>
    ''' ログイン事業所のインターネット伝送用データ作成フォルダパスを取得する
    ''' </summary>
    Public Shared Function GetDataSendOfficeDirectoryInternet() As String
        ' The "\..\" segment steps up from the Kaigo path before going into kaigo_d. FullName
        ' resolves it, so the returned path holds no "..". For example, "C:\K\kaigo_d" becomes
        ' "C:\K\kaigo_d\DataSendInternet\".
        Dim dir As New System.IO.DirectoryInfo(ApplicationInfo.GetInstance().GetKaigoPath() & DATA_SEND_INTERNET_FOLDER)
        ' The separator is added before the login folder so that the folder name is not joined
        ' directly onto the last directory name.
        Return SenderFileManipulator.AddSeparator(dir.FullName) & GetLoginOfficeFolder()
    End Function

    ''' <summary>
    ''' インターネット伝送用データ作成フォルダが存在するか
    ''' </summary>
    Public Shared Function IsDataSendOfficeDirectoryInternet() As Boolean
        Return System.IO.Directory.Exists(GetDataSendOfficeDirectoryInternet())
    End Function

    ''' <summary>
    ''' インターネット伝送用データ作成フォルダを作成する
    ''' </summary>
    Public Shared Sub CreateDataSendOfficeDirectoryInternet()
        FileManipulator.CreateFolder(GetDataSendOfficeDirectoryInternet())
    End Sub
#End Region

#Region "内部処理"
    ''' <summary>
    ''' ログイン事業所番号のフォルダ名(末尾「\」付き)
    ''' </summary>
    Private Shared Function GetLoginOfficeFolder() As String
        ' The trailing "\" lets callers join a file name straight onto every path built from this.
        Return ApplicationInfo.GetInstance().GetLastLoginNo() & "\"
    End Function
#End Region

End Class
