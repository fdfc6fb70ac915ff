' Reads the update definition XML from the update directory, keeps the entries that match the
' installed application version, and loads each one's table-list file into an
' MDBUpdateTargetTableListFile. A table-list file is kept only when its SQL count is above zero,
' which needs at least one table version newer than the database records. GetTargetTableListFiles
' then filters those by the required modules found in the application directory. ReadFile must run
' before GetTargetTableListFiles and GetNewVersion, since both read state it sets on the one
' shared instance. Read and database errors are logged and rethrown as MDBUpdateException.
Imports System.IO
Imports System.Xml
Imports System.Text

Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.DAO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

''' <summary>
''' MDB更新ファイルクラス
''' </summary>
Public Class MDBUpdateFile

    ''' <summary>
    '''  更新定義ファイル名（Kaigo_L_Update.xml）
    ''' </summary>
    Public Const UPDATE_FILE_NAME As String = "Kaigo_L_Update.xml"

    ''' <summary>
    '''  新しいアプリケーションバージョン
    ''' </summary>
    Private newVersion As String = String.Empty

    ''' <summary>
    ''' Table-list files accepted by the last ReadFile; it starts empty, so GetTargetTableListFiles
    ''' returns an empty list before any read.
    ''' </summary>
    Private targetTableFiles As IList = New ArrayList(0)

    ''' <summary>
    ''' Created once when the type loads; with the private constructor, every caller shares this
    ''' instance's newVersion and targetTableFiles.
    ''' </summary>
    Private Shared singleton As New MDBUpdateFile()

    Private Sub New()

    End Sub

    Friend Shared Function GetInstance() As MDBUpdateFile
        Return singleton
    End Function

    ''' <summary>
    ''' The path is plain concatenation, so GetUpdateDirectory must return a directory ending in a
    ''' separator.
    ''' </summary>
    Friend Shared Function IsExists() As Boolean
        '更新定義ファイルの存在チェック
        If File.Exists(ApplicationInfo.GetInstance().GetUpdateDirectory() & UPDATE_FILE_NAME) Then
            Return True
        Else
            Return False
        End If
    End Function

    Friend Sub ReadFile(ByVal currentAppVersion As String)
        ' The list is reset before the existence check, so a missing definition file leaves no
        ' entries from an earlier read, while newVersion keeps its earlier value.
        targetTableFiles = New ArrayList()
        If (Not IsExists()) Then
            Return
        End If

        Try
            'このメソッドが複数回実行される場合は、対象ファイル一覧が二重読み込みされないよう初期化

            'XML文書オブジェクトを生成
            Dim xmlDoc As New XmlDocument()

            'タグ内の空白は無視する
            xmlDoc.PreserveWhitespace = False

            'XMLファイルをロード
            xmlDoc.Load(ApplicationInfo.GetInstance().GetUpdateDirectory() & UPDATE_FILE_NAME)

            '更新ファイルの<dirs>要素をルート要素として取得します．
            Dim rootElement As XmlElement
            rootElement = xmlDoc.DocumentElement

            '最新のアプリケーションバージョンチェック
            Dim appInfo As XmlNode = rootElement.SelectSingleNode("app-info")
            ' If app-info or update-file-list is absent, SelectSingleNode gives Nothing and the
            ' next access throws, which the Catch turns into MDBUpdateException.
            Dim updateFileList As XmlNode = rootElement.SelectSingleNode("update-file-list")

            Me.newVersion = appInfo("update-app-version").InnerText

            ' Each child of update-file-list is read as an entry with target-app-version and
            ' file-name children; one missing child aborts the whole read through the Catch.
            For Each childElement As XmlNode In updateFileList.ChildNodes
                ' Example: installed "2.1.0", update-app-version "2.1.0", target "2.0.5": the
                ' strings match, and the parts compare 2=2 then 1>0, so the entry is used.
                Dim targetAppVersion As String = childElement("target-app-version").InnerText
                ' An entry applies only when the installed version equals update-app-version
                ' and is at or above target-app-version, compared part by part as numbers, so
                ' "1.10" is above "1.9".
                If currentAppVersion.CompareTo(newVersion) = 0 AndAlso _
                    CompareVersionText(currentAppVersion, targetAppVersion) >= 0 Then
                    Dim filename As String = childElement("file-name").InnerText
                    Dim targetFile As New MDBUpdateTargetTableListFile(targetAppVersion)
                    targetFile.ReadFile(filename)
                    ' A file whose table versions are all current returns from its ReadFile before
                    ' reading SQL, so its count is zero and it is dropped here.
                    If targetFile.GetExecutableSqlCount > 0 Then
                        targetTableFiles.Add(targetFile)
                    End If
                End If
            Next
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            ' The original exception is kept as the inner exception; the message names only the
            ' definition file.
            Throw New MDBUpdateException("Kaigo_L_Update.xml の読み込みに失敗しました。", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Module checks run on every call and a new list is returned, so the stored list is never
    ''' changed by filtering.
    ''' </summary>
    Friend Function GetTargetTableListFiles() As IList
        Dim returnFiles As New ArrayList()
        For Each targetFile As MDBUpdateTargetTableListFile In targetTableFiles
            If IsExistRequiredModules(targetFile) Then
                returnFiles.Add(targetFile)
            End If
        Next
        Return returnFiles
    End Function

    Friend Function GetNewVersion() As String
        Return Me.newVersion
    End Function

    Private Function IsExistRequiredModules(ByVal targetTableListFile As MDBUpdateTargetTableListFile) As Boolean
        'アプリケーションインストールディレクトリ
        Dim applicationDirectory As String = ApplicationInfo.GetInstance.GetApplicationDirectory

        ' Every listed module must exist and be new enough. A file listing no modules
        ' gives False and is left out.
        For Each RequiredModule As MDBUpdateRequiredModule In targetTableListFile.GetRequiredModules()
            Dim fullPath As String = applicationDirectory & RequiredModule.GetModuleName()
            If File.Exists(fullPath) Then
                Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(fullPath)

                'プロダクトバージョンの取得
                Dim moduleVersion As StringBuilder = New StringBuilder
                moduleVersion.Append(versionInfo.FileMajorPart)
                moduleVersion.Append(".")
                moduleVersion.Append(versionInfo.FileMinorPart)
                moduleVersion.Append(".")
                moduleVersion.Append(versionInfo.FileBuildPart)
                moduleVersion.Append(".")
                moduleVersion.Append(versionInfo.FilePrivatePart)
                If CompareVersionText(moduleVersion.ToString, RequiredModule.GetModuleVersion) >= 0 Then
                    'バージョンが一致・高の場合はOK
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Next
        ' Reaching here means every listed module passed.
        Return targetTableListFile.GetRequiredModules().Count > 0
    End Function

    ''' <summary>
    ''' Splits both texts on dots and compares part by part, numerically when both parts parse as
    ''' Integer and with String.CompareTo otherwise; the first unequal part decides, and on a tied
    ''' prefix the text with more parts is greater, so "1.2.0" is above "1.2". Callers only test the
    ''' sign.
    ''' </summary>
    Private Shared Function CompareVersionText(ByVal leftText As String, ByVal rightText As String) As Integer
        Dim leftParts() As String = leftText.Split("."c)
        Dim rightParts() As String = rightText.Split("."c)
        Dim count As Integer = Math.Min(leftParts.Length, rightParts.Length)
        For i As Integer = 0 To count - 1
            Dim leftNo As Integer
            Dim rightNo As Integer
            Dim result As Integer
            ' "10" against "9" compares numerically and gives a positive result; "10a" against "9"
            ' falls back to string comparison, where "1" sorts before "9".
            If Integer.TryParse(leftParts(i), leftNo) AndAlso Integer.TryParse(rightParts(i), rightNo) Then
                result = leftNo.CompareTo(rightNo)
            Else
                result = leftParts(i).CompareTo(rightParts(i))
            End If
            If result <> 0 Then
                Return result
            End If
        Next
        Return leftParts.Length.CompareTo(rightParts.Length)
    End Function

End Class

''' <summary>
''' Holds one table-list file: the table versions it would raise, the SQL statements from its SQL
''' files, and the modules it needs.
''' </summary>
Friend Class MDBUpdateTargetTableListFile

    Private fileName As String = String.Empty
    ''' <summary>
    ''' Used only by ToString.
    ''' </summary>
    Private targetAppVersion As String = String.Empty

    ''' <summary>
    '''  更新用SQLFileの内容（List）
    ''' </summary>
    Private updateSqlList As New MDBUpdateSqlList()

    ''' <summary>
    '''  切り替え対象のバージョン情報のTO
    ''' </summary>
    Private versionTables As New ArrayList()

    ''' <summary>
    '''  アプリケーション実行に必要なモジュール
    ''' </summary>
    Private requiredModules As New ArrayList()

    Friend Sub New(ByVal targetAppVersion As String)
        Me.targetAppVersion = targetAppVersion
    End Sub

    Friend Sub ReadFile(ByVal fileName As String)

        Me.fileName = fileName

        'このメソッドが複数回実行される場合は、対象ファイル一覧が二重読み込みされないよう初期化
        updateSqlList = New MDBUpdateSqlList()
        versionTables = New ArrayList()
        requiredModules = New ArrayList()

        'アップデートディレクトリを取得
        Dim updateSqlDir As String = ApplicationInfo.GetInstance().GetUpdateDirectory

        Try

            'XML文書オブジェクトを生成
            Dim xmlDoc As New XmlDocument()

            'タグ内の空白は無視する
            xmlDoc.PreserveWhitespace = False

            'XMLファイルをロード
            xmlDoc.Load(updateSqlDir & fileName)

            'SQLファイルの<update-script>要素をルート要素として取得します．
            Dim rootElement As XmlElement
            rootElement = xmlDoc.DocumentElement

            'version-tableフォルダ以下のバージョン情報を取得します．
            Dim versionElement As XmlNode = rootElement.Item("update-version")
            ' Each table-name/table-version pair is checked against the database through
            ' CanUpdateTable, which opens and closes its own connection per entry.
            For Each childElement As XmlNode In versionElement.ChildNodes
                'テーブル名・バージョンの取得
                Dim tableName As String = childElement("table-name").InnerText
                Dim tableVersion As String = childElement("table-version").InnerText

                If CanUpdateTable(tableName, tableVersion) Then

                    '実行対象データを作成
                    Dim versionTable As New MDBUpdateVersionTable(tableName, tableVersion)

                    '実行対象データのリストに追加
                    versionTables.Add(versionTable)
                End If
            Next

            'バージョンの差し替えが無い場合は何もしない
            If versionTables.Count = 0 Then
                ' Returning here skips the SQL and required-module sections, so such a file has no
                ' SQL and no modules.
                Return
            End If

            'sql-filesフォルダ以下のSQLファイルを取得します．
            Dim sqlFileElement As XmlNode = rootElement.Item("sql-file-list")
            For Each childElement As XmlNode In sqlFileElement.ChildNodes
                ' SQL files are read from the SQL subfolder of the update directory, and their
                ' statements are appended in listed order.
                updateSqlList.AddSqls(Me.GetSqlList(updateSqlDir & "SQL\" & childElement.InnerText))
            Next

            'アプリケーション実行に必要なモジュールを取得
            Dim requiredModulesElement As XmlNode = rootElement.Item("required-modules")
            ' Enumerating the node walks its children; if required-modules is absent the node is
            ' Nothing, the loop throws, and the read fails as MDBUpdateException.
            For Each childElement As XmlNode In requiredModulesElement
                'モジュール名,モジュールバージョンの取得
                Dim moduleName As String = childElement("module-name").InnerText
                Dim moduleVersion As String = childElement("module-version").InnerText

                Dim requiredModule As New MDBUpdateRequiredModule(moduleName, moduleVersion)

                'アプリケーション実行に必要なモジュールを作成
                requiredModules.Add(requiredModule)
            Next


        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New MDBUpdateException(fileName & " の読み込みに失敗しました。", ex)
        End Try
    End Sub

    ''' <summary>
    '''  SQL文のリストを取得します。
    ''' </summary>
    ''' <returns>SQL文のリスト</returns>
    Friend Function GetSqlList() As IList
        Return updateSqlList.GetSqlList
    End Function

    Friend Function GetRequiredModules() As IList
        Return Me.requiredModules
    End Function

    Friend Function GetExecutableSqlCount() As Integer
        Return updateSqlList.GetSqlCount
    End Function

    Private Function GetSqlList(ByVal sqlFilePath As String) As IList
        Dim sr As StreamReader
        sr = Nothing

        Try
            'SQLファイルのオープン
            sr = New StreamReader(sqlFilePath, System.Text.Encoding.GetEncoding(932))

            'すべてのテキストを読み込む
            Dim sqlTextAll As String = sr.ReadToEnd

            ';区切りで分割
            Dim sqlTextArray() As String = sqlTextAll.Split(";"c)

            Dim sqlList As IList = New ArrayList()


            'リストへの追加
            For Each individualSqlText As String In sqlTextArray
                '改行コードを空白へ置換
                individualSqlText = individualSqlText.Replace(ControlChars.NewLine, " ")

                '空白のみでない場合のみリストに登録
                If Not individualSqlText.Trim().Equals(String.Empty) Then
                    ' The statement is stored untrimmed; trimming is used only for the blank test.
                    sqlList.Add(individualSqlText)
                End If
            Next
            Return sqlList
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            ' Only the file name, not the full path, goes into the message.
            Dim sqlFileInfo As New FileInfo(sqlFilePath)
            Throw New MDBUpdateException(sqlFileInfo.Name & " の読み込みに失敗しました。", ex)
        Finally
            ' Closes the reader on both success and failure.
            If sr IsNot Nothing Then
                sr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns True when no version row exists for the table or the recorded number is lower than
    ''' tableVersion; e.g. recorded 3 and file 5 gives True, while equal numbers give False. Both
    ''' versions must convert with CInt, or the error is wrapped as MDBUpdateException.
    ''' </summary>
    Private Function CanUpdateTable(ByVal tableName As String, ByVal tableVersion As String) As Boolean
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

        Try
            Dim updateDao As MDBUpdateDAO = MDBUpdateDAO.GetInstance

            ' The first two characters are the table type and the rest the name, e.g. "MTUser"
            ' gives "MT" and "User"; a name under two characters throws and is wrapped with
            ' message BSN001.
            Dim tableType As String = tableName.Substring(0, 2)
            Dim tableNameAbb As String = tableName.Substring(2)

            Dim versionTo As Business.ControlMaster.TO.Version = updateDao.FindVersionTable(con, tableNameAbb, tableType)
            If versionTo Is Nothing Then
                '取得したいバージョンテーブルが存在しない場合

                '登録されている最新のバージョン情報より大きい
                Return True
            Else
                'すでに登録されているバージョンが更新バージョンよりも小さい場合
                If CInt(versionTo.GetVersionNo()) < CInt(tableVersion) Then

                    '登録されている最新のバージョン情報より大きい
                    Return True
                End If
            End If
            Return False
        Catch ex As DAOException
            ' DAOException passes through unwrapped, while other errors become MDBUpdateException.
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New MDBUpdateException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        Finally
            ' The connection is closed whatever the result.
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shadows rather than Overrides, so this text appears only when called through an
    ''' MDBUpdateTargetTableListFile reference; through an Object reference the default ToString
    ''' runs.
    ''' </summary>
    Public Shadows Function ToString() As String
        Dim view As New StringBuilder
        view.Append("更新対象のアプリケーションバージョン：" & targetAppVersion & ControlChars.NewLine)
        view.Append("ファイル：" & fileName & ControlChars.NewLine)
        Return view.ToString()
    End Function
End Class
