Imports System.Text
Imports System.Xml
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports System.IO
Imports Microsoft.Win32
Imports System.Diagnostics

''' <summary>
''' アプリケーション情報クラス
''' </summary>
''' <remarks>アプリケーションの情報を管理する。
''' Singletonパターンのクラスです。</remarks>
Public Class ApplicationInfo

#Region " 定数定義 "

    ''' <summary>kaigo_L.xmlファイル名</summary>
    ''' <remarks></remarks>
    Private Const Kaigo_L_XML_Name As String = "kaigo_L.xml"

#End Region

    ''' <summary>
    ''' Win32 API宣言
    ''' </summary>
    ''' <remarks>iniファイル内の任意の情報を取得する</remarks>
    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" _
    (ByVal lpAppName As String, _
     ByVal lpKeyName As String, _
     ByVal lpDefault As String, _
     ByVal lpReturnedString As StringBuilder, _
     ByVal nSize As Integer, _
     ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Win32 API宣言
    ''' </summary>
    ''' <remarks>iniファイルに情報を書き込む</remarks>
    Declare Auto Function WritePrivateProfileString Lib "KERNEL32.DLL" _
     (ByVal lpAppName As String, _
      ByVal lpKeyName As String, _
      ByVal lpString As String, _
      ByVal lpFileName As String) As Integer

    ''' <summary>パスを記憶</summary>
    ''' <remarks></remarks>
    Private kaigoPath As String

    ''' <summary>Xmlファイル</summary>
    ''' <remarks></remarks>
    Private document As XmlDocument

    ''' <summary>
    ''' アプリ情報ノード
    ''' </summary>
    ''' <remarks></remarks>
    Private appNode As XmlNode

    ''' <summary>
    ''' ログイン情報ノード
    ''' </summary>
    ''' <remarks></remarks>
    Private loginNode As XmlNode


#Region " コンストラクタ "

    ''' <summary>
    ''' インスタンス
    ''' </summary>
    ''' <remarks>アプリケーション情報クラスのインスタンスです。</remarks>
    Private Shared info As New ApplicationInfo

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks>アプリケーション情報クラスを作ります。</remarks>
    Private Sub New()
        ' The steps here run in a fixed order. kaigoPath must be filled before LoadXmlFile,
        ' because the XML path comes from GetResourcesDirectory, which builds on that field. The
        ' constructor runs once, from the shared field initializer, when the class is first
        ' touched.
        MyBase.New()
        ' パスを記憶 
        kaigoPath = GetKaigoPath()

        ' Xmlファイルを開く
        document = New XmlDocument

        ' A load failure is logged under the running application's domain name and then thrown
        ' again. Because the constructor is called from a shared field initializer, callers see
        ' the failure as a TypeInitializationException on first use of the class. The class then
        ' stays unusable for the rest of the process.
        Try
            Me.LoadXmlFile()
        Catch exception As Exception
            LogUtil.WriteLog(exception, AppDomain.CurrentDomain.FriendlyName)
            Throw exception
        End Try

    End Sub

#End Region

#Region " インスタンス取得処理 "

    '----------------------------------------------------------------
    ' インスタンス取得処理
    '----------------------------------------------------------------
    Public Shared Function GetInstance() As ApplicationInfo
        ' Every caller gets the same instance, so the loaded XML document and its cached app-info
        ' and login-info nodes are shared across the whole process.
        Return info
    End Function

#End Region

#Region " 介護フォルダパス取得処理 "

    '----------------------------------------------------------------
    ' 介護フォルダパス取得処理
    '----------------------------------------------------------------
    Public Function GetKaigoPath() As String
        ' The install root is taken to be the parent of the executable's folder. The last 12
        ' characters, the length of "\Application", are cut by count alone, without checking the
        ' text. For example, a startup path of C:\Root\Main\Application gives C:\Root\Main. The
        ' result is also stored in kaigoPath, which the kaigoPath-based directory getters below
        ' read.
        Dim dir As String = System.Windows.Forms.Application.StartupPath
        kaigoPath = dir.Substring(0, (dir.Length - "\Application".Length))
        Return kaigoPath
    End Function

#End Region

#Region " EXEファイルパス取得処理 "

    '----------------------------------------------------------------
    ' EXEファイルパス取得処理
    '----------------------------------------------------------------
    Public Function GetApplicationDirectory() As String
        ' Unlike the kaigoPath-based getters, this one points at the executable's own folder and
        ' ends with a backslash. File names can therefore be appended directly, as the INI readers
        ' and writers below do.
        Return System.Windows.Forms.Application.StartupPath & "\"
    End Function

#End Region

#Region " Resourcesフォルダパス取得処理 "

    '----------------------------------------------------------------
    ' Resourcesフォルダパス取得処理
    '----------------------------------------------------------------
    Public Function GetResourcesDirectory() As String
        ' These getters join kaigoPath with a fixed subfolder and a trailing backslash. With
        ' kaigoPath C:\Root\Main this returns C:\Root\Main\Application\Resources\, the folder both
        ' XML files are loaded from.
        Return kaigoPath & "\Application\Resources\"
    End Function

#End Region

#Region " Updateフォルダパス取得処理 "

    '----------------------------------------------------------------
    ' Updateフォルダパス取得処理
    '----------------------------------------------------------------
    Public Function GetUpdateDirectory() As String
        Return kaigoPath & "\Application\Update\"
    End Function

#End Region

#Region " Htmlフォルダパス取得処理 "

    '----------------------------------------------------------------
    ' Htmlフォルダパス取得処理
    '----------------------------------------------------------------
    Public Function GetHtmlDirectory() As String
        Return kaigoPath & "\Guide\Html\"
    End Function

#End Region

#Region " データベースディレクトリパス取得処理 "

    '----------------------------------------------------------------
    ' データベースディレクトリパス取得処理
    '----------------------------------------------------------------
    Public Function GetDBDirectory() As String
        Return Me.kaigoPath + "\Db\"
    End Function

#End Region

#Region " バックアップディレクトリパス取得処理 "

    '----------------------------------------------------------------
    ' バックアップディレクトリパス取得処理
    '----------------------------------------------------------------
    Public Function GetBackupDirectory() As String
        Return kaigoPath + "\Backup\"
    End Function

#End Region

#Region " ワークディレクトリ取得処理 "

    '--------------------------------------------------------------------
    ' ワークディレクトリ取得処理
    '--------------------------------------------------------------------
    Public Function GetWorkDirectory() As String
        Return kaigoPath + "\Work\"
    End Function

#End Region

#Region " コンフィグディレクトリパス取得処理 "

    '----------------------------------------------------------------
    ' コンフィグディレクトリパス取得処理
    '----------------------------------------------------------------
    Public Function GetConfigDirectory() As String
        Return kaigoPath + "\Config\"
    End Function

#End Region

#Region " レポートディレクトリパス取得処理 "

    '----------------------------------------------------------------
    ' レポートディレクトリパス取得処理
    '----------------------------------------------------------------
    Public Function GetReportDirectory() As String
        ' The report folder is resolved under the startup folder, not under kaigoPath. With a
        ' startup path of C:\Root\Main\Application it is C:\Root\Main\Application\Report\.
        Dim path As String = System.Windows.Forms.Application.StartupPath
        Return path + "\Report\"
    End Function

#End Region

#Region " 電子介護請求(介護)インストール確認処理 "

    '------------------------------------------------------------------------------
    ' 電子介護請求(介護)インストール確認処理
    '------------------------------------------------------------------------------
    Public Function IsInstalledDenso() As Boolean
        ' Installation is judged only by whether the executable exists at the sibling path built
        ' by GetDensoAppFilePath; no version is checked.
        Return File.Exists(GetDensoAppFilePath())
    End Function

#End Region

#Region " 介護小規模3.1インストール確認処理 "

    '------------------------------------------------------------------------------
    ' 介護小規模3.1インストール確認処理
    '------------------------------------------------------------------------------
    Public Function IsInstalledZalvariaVer31() As Boolean
        ' Without this existence check, FileVersionInfo.GetVersionInfo below would throw
        ' FileNotFoundException for a missing executable instead of giving False.
        If Not File.Exists(GetZalvariaVer31AppFilePath()) Then
            Return False
        End If

        '------------------------------------
        ' 介護小規模3.1以降がインストールされていれば true を返す
        '------------------------------------
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetZalvariaVer31AppFilePath())

        ' The four file-version parts are joined as major.minor.build.private so that Version can
        ' parse them, for example 3.0.12.0.
        Dim buffer As New StringBuilder
        buffer.Append(info.FileMajorPart)
        buffer.Append(".")
        buffer.Append(info.FileMinorPart)
        buffer.Append(".")
        buffer.Append(info.FileBuildPart)
        buffer.Append(".")
        buffer.Append(info.FilePrivatePart)

        Return (New Version(buffer.ToString()).CompareTo(New Version("3.1.0.0")) >= 0)
    End Function

#End Region

#Region " 電子介護請求(介護)実行ファイルパス取得処理 "

    '------------------------------------------------------------------------------
    ' 電子介護請求(介護)実行ファイルパス取得処理
    '------------------------------------------------------------------------------
    Public Function GetDensoAppFilePath() As String
        ' DirectoryInfo is used here only to normalise the path: FullName resolves the "\..\"
        ' step. With kaigoPath C:\Root\Main the result is C:\Root\Kaigo_D\Application\kaigo_d.exe.
        ' Nothing is checked for existence.
        Dim dir As New DirectoryInfo("" + Me.GetKaigoPath + "\..\Kaigo_D\Application\kaigo_d.exe")
        Return dir.FullName
    End Function

#End Region

#Region " 「データ作成」フォルダパス取得処理 "

    '-----------------------------------------------------------------------------------------
    ' 「データ作成」フォルダパス取得処理
    '------------------------------------------------------------------------------------------
    Public Function GetDataSendDirectory() As String
        ' This is resolved the same way as the executable path, giving a sibling DataSend folder
        ' with a trailing backslash. For example, kaigoPath C:\Root\Main gives
        ' C:\Root\kaigo_d\DataSend\.
        Dim dir As New DirectoryInfo("" + Me.GetKaigoPath + "\..\kaigo_d\DataSend\")
        Return dir.FullName
    End Function

#End Region

#Region " 介護小規模3.1 INIファイルパス取得 "

    '---------------------------------------------------------------------------------------------
    ' 介護小規模3.1 INIファイルパス取得
    '---------------------------------------------------------------------------------------------
    Public Function GetZalvariaVer31IniFilePath() As String
        ' GetZalvariaVer31AppDirectoryPath already ends with a backslash, so only the relative
        ' part is appended before FullName collapses the "..".
        Dim dir As New DirectoryInfo(GetZalvariaVer31AppDirectoryPath() + "Application\kaigo_k.ini")
        Return dir.FullName
    End Function

#End Region

#Region " 介護小規模3.1 DBファイルパス取得 "

    '---------------------------------------------------------------------------------------------
    ' 介護小規模3.1 DBファイルパス取得
    '---------------------------------------------------------------------------------------------
    Public Function GetZalvariaVer31MdbFilePath() As String
        Dim dir As New DirectoryInfo(GetZalvariaVer31AppDirectoryPath() + "Db\hotei.mdb")
        Return dir.FullName
    End Function

#End Region

#Region " 介護 INIファイルバージョン取得 "

    '---------------------------------------------------------------------------------------------
    ' 介護 INIファイルバージョン取得
    '---------------------------------------------------------------------------------------------
    Public Function GetZalvariaIniVersion() As String

        ' The version INI is read from the executable's folder, not from kaigoPath.
        Dim strZalvariaVersion As String = Me.GetApplicationDirectory() & "kaigo_l_v.ini"

        Dim stb As New StringBuilder
        ' The buffer is a new StringBuilder whose Capacity is the default 16, so the API copies at
        ' most 15 characters. A missing file, section or key yields the text "default". The API's
        ' return value is not inspected.
        GetPrivateProfileString("ZALVARIA_VER", "ID", "default", stb, stb.Capacity, strZalvariaVersion)

        Return stb.ToString
    End Function

#End Region

#Region " 各種警告メッセージ表示設定ファイルの設定処理(kaigo_l.ini) "

    '--------------------------------------------------------------------------------------------------------------
    ' 各種警告メッセージ表示設定ファイルの設定処理(kaigo_l.ini)
    '--------------------------------------------------------------------------------------------------------------

    Public Function SetSyaFukuKeigenmsg(ByVal inSyaFukuKeigenmsgID As String) As Int32

        ' The key written is the message ID the caller passes. Its value under the [ConfMsg]
        ' section is always set to "0".
        Dim strFilepath As String = Me.GetApplicationDirectory() & "kaigo_l.ini"
        Dim strKeyID As String = inSyaFukuKeigenmsgID
        Dim retCd As Int32 = WritePrivateProfileString("ConfMsg", strKeyID, "0", strFilepath)

        ' The Win32 return value is passed straight through: nonzero when the write succeeded,
        ' zero when it failed.
        Return retCd

    End Function

#End Region

#Region " 各種警告メッセージ表示設定ファイルの取得処理(kaigo_l.ini) "

    '--------------------------------------------------------------------------------------------------------------
    ' 各種警告メッセージ表示設定ファイルの取得処理(kaigo_l.ini)
    '--------------------------------------------------------------------------------------------------------------
    Public Function GetSyaFukuKeigenmsg(ByVal inSyaFukuKeigenmsgID As String) As String

        Dim strFilepath As String = Me.GetApplicationDirectory() & "kaigo_l.ini"

        Dim stb As New StringBuilder

        ' This returns "default" when no entry exists for the ID, which lets callers tell an unset
        ' message from one that SetSyaFukuKeigenmsg has set to "0". The same 15-character limit
        ' from the default buffer capacity applies.
        GetPrivateProfileString("ConfMsg", inSyaFukuKeigenmsgID, "default", stb, stb.Capacity, strFilepath)

        Return stb.ToString
    End Function

#End Region

#Region " 介護小規模3.1 実行ファイルパス取得 "

    '---------------------------------------------------------------------------------------------
    ' 介護小規模3.1 実行ファイルパス取得
    '---------------------------------------------------------------------------------------------
    Private Function GetZalvariaVer31AppFilePath() As String
        Dim dir As New DirectoryInfo(GetZalvariaVer31AppDirectoryPath() + "Application\kaigo_k.exe")
        Return dir.FullName
    End Function

#End Region

#Region " 介護小規模3.1 親フォルダパス取得 "

    '---------------------------------------------------------------------------------------------
    ' 介護小規模3.1 親フォルダパス取得
    '---------------------------------------------------------------------------------------------
    Private Function GetZalvariaVer31AppDirectoryPath() As String
        ' The path is joined with a literal "\..\", which is resolved only when a caller wraps it
        ' in DirectoryInfo. For kaigoPath C:\Root\Main it names C:\Root\Kaigo_K\ after resolution.
        ' Calling GetKaigoPath here also rewrites kaigoPath with the same value.
        Return GetKaigoPath() + "\..\Kaigo_K\"
    End Function

#End Region

#Region " 介護大規模 バックアップディレクトリパス取得処理 "

    '----------------------------------------------------------------
    ' バックアップ2ディレクトリパス取得処理
    '----------------------------------------------------------------
    Public Function GetBackupDirectory2() As String
        Return kaigoPath & "\Backup2\"
    End Function

#End Region

    ''' <summary>
    ''' Xmlファイルの読み込み処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadXmlFile()

        '--------------------------------------------------------------------------
        ' Xmlファイルをロードする
        '--------------------------------------------------------------------------
        document.PreserveWhitespace = False
        ' Load reads the whole file into the shared document, and every setter later saves that
        ' whole document back. One save therefore writes every pending in-memory change, not just
        ' its own node. If app-info or login-info is missing, SelectSingleNode leaves the cached
        ' node as Nothing. The load still succeeds, but getters and setters on that node then
        ' throw NullReferenceException.
        document.Load(GetKaigoLXmlFilePath)

        '--------------------------------------------------------------------------
        ' ルート
        '--------------------------------------------------------------------------
        Dim root As XmlNode = document.DocumentElement

        '--------------------------------------------------------------------------
        ' アプリ情報ノード
        '--------------------------------------------------------------------------
        Me.appNode = root.SelectSingleNode("app-info")

        '--------------------------------------------------------------------------
        ' ログイン情報ノード
        '--------------------------------------------------------------------------
        Me.loginNode = root.SelectSingleNode("login-info")

    End Sub

#Region " 介護バージョン取得処理 "

    '----------------------------------------------------------------
    ' 介護バージョン取得処理
    '----------------------------------------------------------------
    Public Function GetZalvariaVersion() As String
        ' The default indexer returns the first child element with that name, or Nothing. The
        ' value returned is that element's text exactly as stored.
        Return appNode("version").InnerText
    End Function

#End Region

#Region " 電子介護請求バージョン取得処理 "

    '----------------------------------------------------------------
    ' 電子介護請求バージョン取得処理
    '----------------------------------------------------------------
    Public Function GetDensoVersion() As String
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetDensoAppFilePath)
        Dim version As StringBuilder = New StringBuilder()
        version.Append(info.FileMajorPart)
        version.Append(".")
        version.Append(info.FileMinorPart)
        version.Append(".")
        version.Append(info.FileBuildPart)

        Return version.ToString()
    End Function
    ''' <summary>
    ''' 電子請求バージョン取得処理(レジストリから取得)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Function GetDensoVersionReg() As String
        ' 電子請求バージョン取得処理
        Dim strVersion As String
        Dim iVersion As Integer
        Dim strChkKeyname As String = "Version"

        ' The whole lookup is guarded: a missing key, or any failure reading or converting the
        ' value, returns an empty string instead of throwing.
        Try
            '-----------------------------------------------------------------------------------------------------------------------------
            ' 電発見時に、HKEY_CLASS_ROOT\Installer\Products\CC1D8D9DC9541544287EF3DC7636C4BE フォルダをブックマークし、バージョンを取得する。
            '-----------------------------------------------------------------------------------------------------------------------------
            Dim strKeyname As String = "Installer\Products\CC1D8D9DC9541544287EF3DC7636C4BE"

            ' レジストリを読み込むキー
            Dim regRead As RegistryKey

            ' The key is opened read-only under HKEY_CLASSES_ROOT.
            regRead = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(strKeyname)

            ' レジストリキーが存在しない場合
            If regRead Is Nothing Then
                strVersion = ""
                Return strVersion
            End If

            ' HEX値を取得
            iVersion = CInt(regRead.GetValue(strChkKeyname))
            ' The value is read as an integer and formatted as uppercase hex without leading
            ' zeros, then left-padded and cut back to exactly eight digits. For example,
            ' 0x0109000A formats as 109000A. Padding gives 00000000109000A, and the last eight
            ' characters are 0109000A.
            strVersion = iVersion.ToString("X")
            strVersion = "00000000" & strVersion
            strVersion = strVersion.Substring(strVersion.Length - 8)

            '----------------------------------------------------------
            ' HEX->DEC変換
            '----------------------------------------------------------

            ' 01 09 0000(0019)
            strVersion = LFnc_Convert_HexToDec_Version(strVersion)

            ' キーを閉じる
            regRead.Close()

        Catch ex As Exception
            ' An empty string is the single failure value, so callers cannot tell a missing key
            ' from an unreadable one.
            strVersion = ""
        End Try

        ' 電子請求バージョン格納
        GetDensoVersionReg = strVersion

    End Function


    '----------------------------------------------------------------------------------
    ' 関数名：LFnc_Convert_HexToDec_Version
    ' 機　能：バージョン情報の「HEX->DEC」変換関数
    ' 戻り値：string     DECバージョン情報
    ' 引き数：strHexVersion  ： in HEXバージョン情報
    '----------------------------------------------------------------------------------
    Private Function LFnc_Convert_HexToDec_Version(ByVal strHexVersion As String) As String
        Dim intVer1 As Integer
        Dim intVer2 As Integer
        Dim intVer3 As Integer
        Dim strVersion As String

        ' The eight hex digits are split by position into 2, 2 and 4 characters (Mid is 1-based),
        ' and each part is parsed as hex. So 0109000A becomes 1, 9 and 10, and the result is
        ' 1.9.10. Input that is shorter or not hex makes CInt throw, and the result is an empty
        ' string.
        Try
            ' HEX値をDEC値に変換
            ' version 1,2
            Dim strVer1 As String = Mid(strHexVersion, 1, 2)
            intVer1 = CInt("&H" & strVer1)

            ' version 3
            Dim strVer2 As String = Mid(strHexVersion, 3, 2)
            intVer2 = CInt("&H" & strVer2)

            ' version 4
            Dim strVer3 As String = Mid(strHexVersion, 5, 4)
            intVer3 = CInt("&H" & strVer3)

            ' バージョン情報作成
            strVersion = intVer1 & "." & intVer2 & "." & intVer3

        Catch ex As Exception
            strVersion = ""
        End Try

        LFnc_Convert_HexToDec_Version = strVersion
    End Function

#End Region

#Region " 最終更新日取得処理 "

    '----------------------------------------------------------------
    ' 最終更新日取得処理
    '----------------------------------------------------------------
    Public Function GetLastUpdateDate() As String
        ' This is read the same way as the version: the text of the update-date child of app-info,
        ' returned as stored without any date parsing.
        Return appNode("update-date").InnerText
    End Function

#End Region

#Region " 最終最適化日取得処理 "

    '----------------------------------------------------------------
    ' 最終最適化日取得処理
    '----------------------------------------------------------------
    Public Function GetLastOptimizationDate() As String
        Return appNode("optimization-date").InnerText
    End Function

#End Region

#Region " 最終ログインNo取得処理 "

    '----------------------------------------------------------------
    ' 最終ログインNo取得処理
    '----------------------------------------------------------------
    Public Function GetLastLoginNo() As String
        Return loginNode("last-login-no").InnerText
    End Function

#End Region

#Region " コンバート済み確認処理 "

    '----------------------------------------------------------------
    ' コンバート済み確認処理
    '----------------------------------------------------------------
    Public Function IsConverted() As Boolean
        ' Only the presence of a converted element counts. Its content is never read, so an empty
        ' converted element still yields True.
        If appNode("converted") Is Nothing Then
            Return False
        End If
        Return True
    End Function

#End Region

#Region " 介護バージョン設定処理 "

    '----------------------------------------------------------------
    ' 介護バージョン設定処理
    '----------------------------------------------------------------
    Public Sub SetZalvariaVersion(ByVal version As String)
        ' The old text is kept so that, if saving fails, the in-memory node is restored before the
        ' exception is rethrown. This keeps the document in line with the file on disk. Every
        ' setter below uses the same backup, assign, save and restore pattern.
        Dim backupVersion As String = appNode("version").InnerText
        Try
            appNode("version").InnerText = version
            Me.SaveXML()
        Catch exception As Exception
            appNode("version").InnerText = backupVersion
            Throw exception
        End Try
    End Sub

#End Region

#Region " 最終更新日設定処理 "

    '----------------------------------------------------------------
    ' 最終更新日設定処理
    '----------------------------------------------------------------
    Public Sub SetUpdateDate(ByVal updateDate As String)
        Dim backupDate As String = appNode("update-date").InnerText
        Try
            appNode("update-date").InnerText = updateDate
            Me.SaveXML()
        Catch exception As Exception
            appNode("update-date").InnerText = backupDate
            Throw exception
        End Try
    End Sub

#End Region

#Region " 最終最適化日設定処理 "

    '----------------------------------------------------------------
    ' 最終最適化日設定処理
    '----------------------------------------------------------------
    Public Sub SetLastOptimizationDate(ByVal optimizationDate As String)
        Dim backupDate As String = appNode("optimization-date").InnerText
        Try
            appNode("optimization-date").InnerText = optimizationDate
            Me.SaveXML()
        Catch exception As Exception
            appNode("optimization-date").InnerText = backupDate
            Throw exception
        End Try
    End Sub

#End Region

#Region " 最終ログインNo設定処理 "

    '----------------------------------------------------------------
    ' 最終ログインNo設定処理
    '----------------------------------------------------------------
    Public Sub SetLastLoginNo(ByVal loginNo As String)
        Dim backupLoginNo As String = loginNode("last-login-no").InnerText
        Try
            loginNode("last-login-no").InnerText = loginNo
            Me.SaveXML()
        Catch exception As Exception
            loginNode("last-login-no").InnerText = backupLoginNo
            Throw exception
        End Try
    End Sub

#End Region

#Region " コンバート済み設定処理 "

    '----------------------------------------------------------------
    ' コンバート済み設定処理
    '----------------------------------------------------------------
    Public Sub SetConverted()
        ' The element is added only when absent, so repeated calls do nothing and never save
        ' twice. On a failed save, the new element is removed again so IsConverted keeps reporting
        ' False.
        If appNode("converted") Is Nothing Then
            Dim convertedTag As XmlNode = document.CreateElement("converted")
            Try
                appNode.AppendChild(convertedTag)
                Me.SaveXML()
            Catch exception As Exception
                appNode.RemoveChild(convertedTag)
                Throw exception
            End Try
        End If
    End Sub

#End Region

#Region " kaigo-L.xmlファイルが有りますパスゲトット "

    '--------------------------------------------------------------------------------------------
    ' kaigo-L.xmlファイルが有りますパスゲトット
    '--------------------------------------------------------------------------------------------
    Private Function GetKaigoLXmlFilePath() As String
        ' The XML lives in the Resources folder under kaigoPath. With kaigoPath C:\Root\Main this
        ' is C:\Root\Main\Application\Resources\kaigo_L.xml.
        Return Me.GetResourcesDirectory & Kaigo_L_XML_Name
    End Function

#End Region

#Region " Xmlファイルの保存処理 "

    '----------------------------------------------------------------
    ' Xmlファイルの保存処理
    '----------------------------------------------------------------
    Private Sub SaveXML()
        ' Save overwrites the file with the full document. It is the only write path, and its
        ' exceptions reach the setters, which roll back.
        document.Save(GetKaigoLXmlFilePath)
    End Sub

#End Region

#Region " ログインパスワードの設定処理 "

    '----------------------------------------------------------------
    ' ログインパスワードの設定処理
    '----------------------------------------------------------------
    Public Sub SetLoginPassword(ByVal loginPw As String)
        ' The login-pw text is replaced in memory and saved, with the same rollback on a failed
        ' save as the other setters.
        Dim backupLoginPw As String = loginNode("login-pw").InnerText
        Try
            loginNode("login-pw").InnerText = loginPw
            Me.SaveXML()
        Catch exception As Exception
            loginNode("login-pw").InnerText = backupLoginPw
            Throw exception
        End Try
    End Sub

#End Region

#Region " ログインパスワードの取得処理 "

    '----------------------------------------------------------------
    ' ログインパスワードの取得処理
    '----------------------------------------------------------------
    Public Function GetLoginPassword() As String
        Return loginNode("login-pw").InnerText
    End Function

#End Region

#Region " ログフォルダパス取得処理 "

    '----------------------------------------------------------------
    ' ログフォルダパス取得処理
    '----------------------------------------------------------------
    Public Function GetLogDirectory() As String
        Return Me.kaigoPath + "\Log\"
    End Function

#End Region

End Class
