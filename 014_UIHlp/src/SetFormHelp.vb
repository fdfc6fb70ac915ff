' Builds a form's help drop-down menus and carries out their commands. b fills a given menu item
' with fixed entries whose Name values route clicks to subItem_ItemClick, which opens Q&A, a
' notification page, a browser on a master URL read from an INI file, or the version and support
' dialogs. SetSubItem builds manual entries from the XML manual index. Its click handler and
' DoManual both look up that same index by key to open a manual file at a page. Failed opens
' report their result code through MessageBoxViewer, and the code's first letter picks the kind of
' dialog.
Imports System.IO
Imports System.Xml
Imports Business.Ledger.MOffice.TO

''' <summary>
''' フォームヘルプクラスです
''' </summary>
''' <remarks>フォームヘルプを行うクラスです</remarks>
Public Class SetFormHelp
    ''' <summary>
    ''' Folder and file name joined under the install root to locate the INI file read by
    ''' mnu_MasterHP_Click.
    ''' </summary>
    Private Const FILE_COMMON As String = "Common"
    Private Const FILE_KDS_CONSTANT As String = "KDS_Constant.ini"
    ''' <summary>
    ''' Section and key inside that INI file that hold the master URL.
    ''' </summary>
    Private Const SET_CONST As String = "CONST"
    Private Const SET_MASTERURL As String = "KaigoMasterURL"

    ''' <summary>
    ''' Declares the Win32 INI reader; with CharSet Auto the Unicode entry point is used on NT-based
    ''' Windows, and the return value is the count of characters copied into lpReturnedString.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileString", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, _
                                               ByVal lpKeyName As String, _
                                               ByVal lpDefault As String, _
                                               ByVal lpReturnedString As System.Text.StringBuilder, _
                                               ByVal nSize As Integer, _
                                               ByVal lpFileName As String) As Integer
    End Function

    Public Sub New()
    End Sub

    ''' <summary>
    ''' フォームヘルプメニュー追加
    ''' </summary>
    ''' <param name="owner">ヘルプメニューを作成するフォーム</param>
    ''' <remarks>フォームヘルプメニューを追加します。</remarks>
    Public Shared Sub b(ByVal owner As System.Windows.Forms.Form, ByVal menuStrip1 As System.Windows.Forms.ToolStripMenuItem)

        'Menuオブジェクトの生成 
        'MenuItemオブジェクトの生成
        Dim mni As System.Windows.Forms.ToolStripMenuItem
        mni = New System.Windows.Forms.ToolStripMenuItem
        ' " 区切り境界オブジェクトの生成
        'MenuItemオブジェクトの生成
        mni = New System.Windows.Forms.ToolStripMenuItem
        ' The Name string is the routing key matched by the Select Case in subItem_ItemClick, so
        ' renaming it here needs the same change there.
        mni.Name = "mnu_QandA"
        mni.Text = "Ｑ＆Ａ(&Q)"
        AddHandler mni.Click, AddressOf subItem_ItemClick
        menuStrip1.DropDownItems.Add(mni)

        'MenuItemオブジェクトの生成
        mni = New System.Windows.Forms.ToolStripMenuItem
        mni.Name = "mnu_HomePage"
        mni.Text = "介護伝送ソフトホームページ(&I)"
        AddHandler mni.Click, AddressOf subItem_ItemClick
        menuStrip1.DropDownItems.Add(mni)

        'MenuItemオブジェクトの生成
        mni = New System.Windows.Forms.ToolStripMenuItem
        mni.Name = "mnu_MasterHP"
        mni.Text = "介護給付費単位数表標準マスタ(&H)"
        AddHandler mni.Click, AddressOf subItem_ItemClick
        menuStrip1.DropDownItems.Add(mni)

        ' The separator is placed right after the master item, splitting the web-related entries
        ' from the version and support entries.
        Dim sep As System.Windows.Forms.ToolStripSeparator
        sep = New System.Windows.Forms.ToolStripSeparator

        menuStrip1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mni, sep})

        'MenuItemオブジェクトの生成
        mni = New System.Windows.Forms.ToolStripMenuItem
        mni.Name = "mnu_Version"
        mni.Text = "バージョン情報(&A)"
        AddHandler mni.Click, AddressOf subItem_ItemClick
        menuStrip1.DropDownItems.Add(mni)

        'MenuItemオブジェクトの生成
        mni = New System.Windows.Forms.ToolStripMenuItem
        mni.Name = "mnu_Suport"
        mni.Text = "サポート情報(&S)"
        AddHandler mni.Click, AddressOf subItem_ItemClick
        menuStrip1.DropDownItems.Add(mni)

    End Sub

    Public Shared Sub DoManual(ByVal formName As String)


        ' A null or empty form name does nothing, with no dialog and no file read.
        If Not String.IsNullOrEmpty(formName) Then

            Try
                Dim manualPath As String = ""
                Dim pageNo As Integer = 0

                Dim xmlFile As System.Xml.XmlDocument = New XmlDocument()
                xmlFile.PreserveWhitespace = False

                ' The manual index is reloaded from disk on every call, so edits to the XML take
                ' effect without a restart.
                xmlFile.Load(Util.Info.ApplicationInfo.GetInstance.GetManualFilePath + "kaigo90_l_mk.xml")

                Dim xmlNodeListMenu As System.Xml.XmlNodeList = xmlFile.DocumentElement.SelectNodes("マニュアル")
                Dim mDao As KDS_DL_MANUAL.ManualDao = New KDS_DL_MANUAL.ManualDao()
                Dim rinfo As KDS_DL_RESULTINFO.DataSourceResultInfoEntity

                ' The loop does not stop at the first match, so every マニュアル entry whose キー equals
                ' formName is opened in turn.
                For i As Integer = 0 To xmlNodeListMenu.Count - 1
                    Dim subItemKey As String = xmlNodeListMenu(i).Attributes("キー").Value
                    Dim errorMessage As String = String.Empty
                    If formName.Equals(subItemKey) Then
                        manualPath = Util.Info.ApplicationInfo.GetInstance.GetManualFilePath + xmlNodeListMenu(i).SelectNodes("ファイル名").Item(0).InnerText
                        ' CInt throws on a non-numeric page number; the Catch below turns that
                        ' into an error dialog.
                        pageNo = CInt(xmlNodeListMenu(i).SelectNodes("ページ番号").Item(0).InnerText)

                        rinfo = mDao.ManualOpen(manualPath, pageNo)
                        If Not (rinfo.Result) Then
                            ' The code is wrapped in brackets with the message on the next line,
                            ' e.g. code E001 and message "x" become "[E001]" then a newline then
                            ' "x".
                            errorMessage = "[" + rinfo.ErrorCode + "]{NewLine}" + rinfo.ErrorMessage
                            errorMessage = errorMessage.Replace("{NewLine}", Environment.NewLine)
                            If (rinfo.ErrorCode.StartsWith("W")) Then
                                MessageBoxViewer.ShowWarningDialog(New Exception(errorMessage))
                            ElseIf (rinfo.ErrorCode.StartsWith("Q")) Then
                                MessageBoxViewer.ShowConfirmDialog(New Exception(errorMessage))
                            ElseIf (rinfo.ErrorCode.StartsWith("I")) Then
                                MessageBoxViewer.ShowInformationDialog(New Exception(errorMessage))
                            ElseIf (rinfo.ErrorCode.StartsWith("E")) Then
                                MessageBoxViewer.ShowErrorDialog(New Exception(errorMessage))
                            End If
                        End If
                    End If

                Next
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
                FileClose()
            End Try
        End If
    End Sub

    Public Shared Sub SetSubItem(ByVal subItem As System.Windows.Forms.ToolStripMenuItem)

        Try

            Dim xmlFile As System.Xml.XmlDocument = New XmlDocument()
            Dim xmlNodeListMenu As System.Xml.XmlNodeList
            ' Clearing first lets this be called again without duplicating entries.
            subItem.DropDownItems.Clear()
            xmlFile.PreserveWhitespace = False
            xmlFile.Load(Util.Info.ApplicationInfo.GetInstance.GetManualFilePath + "kaigo90_l_mk.xml")
            'menuの下にあるすべてのタイトル要素を取得する
            xmlNodeListMenu = xmlFile.DocumentElement.SelectSingleNode("メニュー").SelectNodes("タイトル")

            For i As Integer = 0 To xmlNodeListMenu.Count - 1
                Dim subManualItem As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
                subManualItem.Text = xmlNodeListMenu(i).InnerText
                ' The item Name takes the キー attribute so that subManualItem_ItemClick can match
                ' it against the キー of a マニュアル entry.
                subManualItem.Name = xmlNodeListMenu(i).Attributes("キー").Value
                AddHandler subManualItem.Click, AddressOf subManualItem_ItemClick

                subItem.DropDownItems.Add(subManualItem)
            Next

        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
            FileClose()
        End Try

    End Sub
    Private Shared Sub subManualItem_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            Dim senderItem As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
            Dim manualPath As String = ""
            Dim pageNo As Integer = 0

            Dim xmlFile As System.Xml.XmlDocument = New XmlDocument()
            xmlFile.PreserveWhitespace = False

            xmlFile.Load(Util.Info.ApplicationInfo.GetInstance.GetManualFilePath + "kaigo90_l_mk.xml")

            Dim xmlNodeListMenu As System.Xml.XmlNodeList = xmlFile.DocumentElement.SelectNodes("マニュアル")
            Dim mDao As KDS_DL_MANUAL.ManualDao = New KDS_DL_MANUAL.ManualDao()
            Dim rinfo As KDS_DL_RESULTINFO.DataSourceResultInfoEntity

            For i As Integer = 0 To xmlNodeListMenu.Count - 1
                Dim subItemKey As String = xmlNodeListMenu(i).Attributes("キー").Value
                Dim errorMessage As String = String.Empty
                ' Matches the clicked item's Name, set from キー in SetSubItem, against each entry.
                ' This is the same lookup DoManual does with a form name.
                If subItemKey.Equals(senderItem.Name) Then

                    '' マニュアル
                    'XMLファイルからマニュアルパス(ファイル名)を取得
                    'XMLファイルからページ番号を取得
                    'setされたページ番号にカーソルを移動してマニュアルファイルを開く
                    manualPath = Util.Info.ApplicationInfo.GetInstance.GetManualFilePath + xmlNodeListMenu(i).SelectNodes("ファイル名").Item(0).InnerText
                    ' A missing ページ番号 element makes Item(0) Nothing and the access throws; like a
                    ' bad number, that ends in the error dialog.
                    pageNo = CInt(xmlNodeListMenu(i).SelectNodes("ページ番号").Item(0).InnerText)

                    rinfo = mDao.ManualOpen(manualPath, pageNo)
                    If Not (rinfo.Result) Then
                        errorMessage = "[" + rinfo.ErrorCode + "]{NewLine}" + rinfo.ErrorMessage
                        errorMessage = errorMessage.Replace("{NewLine}", Environment.NewLine)
                        If (rinfo.ErrorCode.StartsWith("W")) Then
                            MessageBoxViewer.ShowWarningDialog(New Exception(errorMessage))
                        ElseIf (rinfo.ErrorCode.StartsWith("Q")) Then
                            MessageBoxViewer.ShowConfirmDialog(New Exception(errorMessage))
                        ElseIf (rinfo.ErrorCode.StartsWith("I")) Then
                            MessageBoxViewer.ShowInformationDialog(New Exception(errorMessage))
                        ElseIf (rinfo.ErrorCode.StartsWith("E")) Then
                            MessageBoxViewer.ShowErrorDialog(New Exception(errorMessage))
                        End If
                    End If
                End If

            Next
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
            FileClose()
        End Try

    End Sub

    Private Shared Sub subItem_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim senderItem As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Dim rinfo As KDS_DL_RESULTINFO.DataSourceResultInfoEntity
        Dim errorMessage As String = String.Empty
        ' CType throws rather than yielding Nothing for a sender of another type, so this check
        ' only guards a null sender.
        If Not IsNothing(senderItem) Then
            Select Case senderItem.Name
                Case "mnu_QandA"
                    Dim dao As KDS_DL_QA.QADao = New KDS_DL_QA.QADao()
                    ' The Q&A result uses the same first-letter dialog choice as the manual
                    ' handlers.
                    rinfo = dao.QAOpen(2)
                    If Not (rinfo.Result) Then
                        errorMessage = "[" + rinfo.ErrorCode + "]{NewLine}" + rinfo.ErrorMessage
                        errorMessage = errorMessage.Replace("{NewLine}", Environment.NewLine)
                        If (rinfo.ErrorCode.StartsWith("W")) Then
                            MessageBoxViewer.ShowWarningDialog(New Exception(errorMessage))
                        ElseIf (rinfo.ErrorCode.StartsWith("Q")) Then
                            MessageBoxViewer.ShowConfirmDialog(New Exception(errorMessage))
                        ElseIf (rinfo.ErrorCode.StartsWith("I")) Then
                            MessageBoxViewer.ShowInformationDialog(New Exception(errorMessage))
                        ElseIf (rinfo.ErrorCode.StartsWith("E")) Then
                            MessageBoxViewer.ShowErrorDialog(New Exception(errorMessage))
                        End If
                    End If

                Case "mnu_HomePage"
                    Dim dao As KDS_BL_NOTIFICATION.NotificationManager = New KDS_BL_NOTIFICATION.NotificationManager()
                    dao.NotificationOpen()
                Case "mnu_MasterHP"
                    ' mnu_MasterHP_Click is an instance method, so a throwaway instance is created
                    ' from this shared handler.
                    Dim fhelp As SetFormHelp = New SetFormHelp
                    fhelp.mnu_MasterHP_Click()
                Case "mnu_Version"
                    Dim versionDialog As VersionForm = New VersionForm()
                    versionDialog.ShowDialog()
                Case "mnu_Suport"
                    Dim supportDialog As SupportForm = New SupportForm()
                    supportDialog.ShowDialog()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' メニュー処理（介護事業所台帳マスタ）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnu_MasterHP_Click()
        Dim ini_file As String
        Dim master_URL As String = ""
        Dim cp1 As Process = New Process()
        Dim sBuffer As New System.Text.StringBuilder 'マスタURL
        sBuffer.Capacity = 1024
        Dim browserPath As String = ""

        Try
            'KDS_Constant.ini から、介護事業所台帳マスタのWebアドレスを取得する。
            ini_file = System.IO.Path.GetFullPath(System.IO.Path.Combine(Application.StartupPath, "..\..\"))
            ini_file = System.IO.Path.Combine(ini_file, FILE_COMMON)
            ini_file = System.IO.Path.Combine(ini_file, FILE_KDS_CONSTANT)
            ' A missing INI file shows message EK0003 and starts no browser.
            If Not System.IO.File.Exists(ini_file) Then
                MessageBoxViewer.ShowDialog("EK0003")
                Exit Sub
            End If
            ' With "" as the default, a missing section or key copies nothing and returns 0,
            ' leaving the URL empty.
            If GetPrivateProfileString(SET_CONST, _
                                       SET_MASTERURL, _
                                       "", sBuffer, sBuffer.Capacity, _
                                       CStr(ini_file.Clone())) > 0 Then
                master_URL = sBuffer.ToString()
                ' Cuts the text at the first null character if one is present, e.g. "abc" followed
                ' by a null gives InStr 4 and Substring(0, 3) = "abc".
                If InStr(1, master_URL, vbNullChar) = 0 Then
                    master_URL = master_URL
                Else
                    master_URL = master_URL.Substring(0, InStr(1, master_URL, vbNullChar) - 1)
                End If
            Else
                master_URL = ""
            End If

            'ブラウザのパスを取得
            browserPath = Util.BrowserUtil.GetBrowser

            ' A result containing the default-browser marker makes the URL open through the
            ' shell's default handler. Otherwise the result is read as comma-separated, with the
            ' first field used as the executable path.
            If browserPath.Contains("既定ブラウザ") Then
                System.Diagnostics.Process.Start(master_URL)
            Else
                'ブラウザ起動
                cp1.StartInfo.FileName = browserPath.Split(","c)(0)
                cp1.StartInfo.Arguments = master_URL
                cp1.StartInfo.Verb = "open"
                cp1.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal

                cp1.Start()
            End If
        Catch ex As Exception
            ' The exception is logged first, then one message is chosen from the browser result.
            Util.Logger.LogUtil.WriteLog(ex, Nothing)
            Dim msgArgs(0) As String
            If browserPath.Contains("既定ブラウザ") Then
                msgArgs(0) = "既定ブラウザ"
                MessageBoxViewer.ShowDialog("EK0004", msgArgs)
            ElseIf browserPath.Contains("EK0005") OrElse browserPath.Contains("EK0006") Then
                MessageBoxViewer.ShowDialog(browserPath)
            Else
                ' The second comma-separated field is used as the browser name in EK0004; a result
                ' with no comma makes this index throw inside the Catch.
                msgArgs(0) = browserPath.Split(","c)(1)
                MessageBoxViewer.ShowDialog("EK0004", msgArgs)
            End If
        End Try
    End Sub
End Class
