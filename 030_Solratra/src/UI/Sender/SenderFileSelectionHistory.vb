' Stores, per office number, the two sender directories last chosen when building the send file,
' in one XML file in the application's config directory, so the next selection can be prefilled.
' Saving loads the existing file, or builds a new Shift_JIS-declared document with a
' selection-history root. It then finds or creates that office's element, overwrites the text of
' its two child elements, and writes the whole document back. Loading returns an empty
' MargeTargetDirectory when the file or its directory is missing, and empty strings for absent
' child elements. Both save and load find the office with the same XPath built by
' CreateOfficeNoPath.
Option Strict On

Imports System.Xml
Imports Util
Imports Util.IO
Imports Util.Info
Imports Business.Sender.TO
Imports System.IO

Namespace UI.Sender
''' <summary>
''' クオーツ送信ファイル選択時の入力履歴
''' </summary>
''' <remarks>前回の入力値を記憶しておくことで次の入力を軽減する</remarks>
Public Class SenderFileSelectionHistory

    ''' <summary>
    ''' Set once in the constructor; GetSavePath joins it to the file name with no separator, so it
    ''' must already end with one for the file to land inside this directory.
    ''' </summary>
    Private savingDirectoryPath As String

    ''' <summary>インスタンスの生成を行います</summary>
    Public Sub New()
        savingDirectoryPath = ApplicationInfo.GetInstance().GetConfigDirectory()
    End Sub

    ''' <summary>
    ''' クオーツ送信ファイル作成の一階層目の選択状態を履歴に記録します。
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    Friend Sub SaveMargeTargetDirectoryCondition(ByVal officeNo As String, ByVal margeTargetDirectory As MargeTargetDirectory)
        ' The folder is created first because document.Save cannot write into a directory that
        ' does not exist.
        CreateSaveDirectory()
        Dim document As XmlDocument = GetRootDocument(officeNo)
        Dim root As XmlElement = document.Item("selection-history")
        ' A new office element already carries empty sender-Directory-1 and sender-Directory-2
        ' children, so the Item lookups in SetSenderDirectoryCondition find both.
        Dim officeNoNode As XmlNode = GetTargetOfficeNoElement(root, officeNo)
        SetSenderDirectoryCondition(officeNoNode, margeTargetDirectory)
        ' The entire document is rewritten, and entries for other offices survive because they
        ' were loaded along with it.
        document.Save(GetSavePath())
    End Sub

    ''' <summary>
    ''' 履歴を読み込みます。
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    Friend Function LoadMargeTargetDirectoryCondition(ByVal officeNo As String) As MargeTargetDirectory
        Dim document As New XmlDocument
        ' Only a missing directory or file is treated as "no history"; other load errors, such as
        ' malformed XML, propagate to the caller.
        Try
            document.Load(GetSavePath())
        Catch dne As DirectoryNotFoundException
            Return New MargeTargetDirectory
        Catch fne As FileNotFoundException
            Return New MargeTargetDirectory
        End Try

        ' The XPath searches all descendants; if several office elements share the number, only
        ' the first in document order is used.
        Dim officeNode As XmlNode = document.SelectSingleNode(CreateOfficeNoPath(officeNo))
        Dim margeTargetDirectory As New MargeTargetDirectory()
        If officeNode IsNot Nothing Then
            margeTargetDirectory.SetSenderDirectory1(GetTargetInnerText(officeNode, "sender-Directory-1"))
            margeTargetDirectory.SetSenderDirectory2(GetTargetInnerText(officeNode, "sender-Directory-2"))
        End If
        Return margeTargetDirectory
    End Function

    ''' <summary>
    ''' パスで指定されたノードのInnerTextを返却します。
    ''' </summary>
    ''' <param name="officeNode">XmlNode</param>
    ''' <param name="searchPath">パス</param>
    ''' <returns>ノードの値</returns>
    Private Function GetTargetInnerText(ByVal officeNode As XmlNode, ByVal searchPath As String) As String
        Dim targetNode As XmlNode = officeNode.SelectSingleNode(searchPath)
        If targetNode Is Nothing Then
            ' Returning an empty string instead of Nothing keeps the setters from ever receiving a
            ' null value.
            Return ""
        End If
        Return targetNode.InnerText
    End Function

    ''' <summary>
    ''' 保存フォルダ生成します
    ''' </summary>
    Private Sub CreateSaveDirectory()
        FileManipulator.CreateFolder(savingDirectoryPath)
    End Sub

    ''' <summary>
    ''' ファイルから入力履歴のルート要素を取得します。
    ''' </summary>
    Private Function GetRootDocument(ByVal officeNo As String) As XmlDocument
        Dim path As String = GetSavePath()
        Dim document As New XmlDocument()

        If Not File.Exists(path) Then
            ' XmlDocument.Save writes with the encoding named in this declaration, so the file is
            ' saved as Shift_JIS.
            Dim declaration As XmlDeclaration = document.CreateXmlDeclaration("1.0", "Shift_JIS", Nothing)
            Dim root As XmlElement = document.CreateElement("selection-history")
            document.AppendChild(declaration)
            document.AppendChild(root)
        Else
            document.Load(path)
        End If

        Return document
    End Function

    ''' <summary>
    ''' 指定された要素の事業所番号ノードを返します
    ''' </summary>
    ''' <param name="searchConditionElement">検索条件の要素</param>
    ''' <param name="officeNo">事業所番号</param>
    ''' <returns>事業所番号に該当する要素</returns>
    Private Function GetTargetOfficeNoElement(ByVal searchConditionElement As XmlElement, ByVal officeNo As String) As XmlNode
        ' The leading // makes the search span the whole document, not only this element's
        ' children.
        Dim officeNoNode As XmlNode = searchConditionElement.SelectSingleNode(CreateOfficeNoPath(officeNo))
        If officeNoNode Is Nothing Then
            ' The element is created by the owner document so that it can be appended here.
            officeNoNode = CreateOfficeNoElement(searchConditionElement.OwnerDocument, officeNo)
            searchConditionElement.AppendChild(officeNoNode)
        End If
        Return officeNoNode
    End Function

    Private Function CreateOfficeNoPath(ByVal officeNo As String) As String
        Return "//office[@no=" & ToXPathLiteral(officeNo) & "]"
    End Function

    Private Function ToXPathLiteral(ByVal value As String) As String
        If value Is Nothing Then value = ""
        ' For example, office number A1 becomes the literal 'A1'.
        If Not value.Contains("'") Then Return "'" & value & "'"
        ' A value containing an apostrophe, such as a'b, is wrapped in double quotes instead:
        ' "a'b".
        If Not value.Contains("""") Then Return """" & value & """"
        ' With both quote kinds, a'b"c becomes concat('a',"'",'b"c'), because XPath 1.0 literals
        ' have no escape character.
        Return "concat('" & value.Replace("'", "',""'"",'") & "')"
    End Function

    ''' <summary>
    ''' 事業所番号を要素を生成します。
    ''' </summary>
    ''' <param name="document">XmlDocument</param>
    ''' <param name="officeNo">事業所番号</param>
    ''' <returns>事業所番号要素</returns>
    Private Function CreateOfficeNoElement(ByVal document As XmlDocument, ByVal officeNo As String) As XmlElement
        Dim officeNoElement As XmlElement = document.CreateElement("office")
        ' The attribute keeps the raw value; quoting is needed only when the value is placed into
        ' an XPath.
        officeNoElement.SetAttribute("no", officeNo)
        Dim senderDirectory1Element As XmlElement = document.CreateElement("sender-Directory-1")
        Dim senderDirectory2Element As XmlElement = document.CreateElement("sender-Directory-2")
        officeNoElement.AppendChild(senderDirectory1Element)
        officeNoElement.AppendChild(senderDirectory2Element)
        Return officeNoElement
    End Function

    ''' <summary>
    ''' クオーツ送信ファイルの条件を事業所番号要素に設定します。
    ''' </summary>
    ''' <param name="officeNoNode">事業所番号要素</param>
    Private Sub SetSenderDirectoryCondition(ByVal officeNoNode As XmlNode, ByVal margeTargetDirectory As MargeTargetDirectory)
        officeNoNode.Item("sender-Directory-1").InnerText = margeTargetDirectory.GetSenderDirectory1()
        officeNoNode.Item("sender-Directory-2").InnerText = margeTargetDirectory.GetSenderDirectory2()
    End Sub

    ''' <summary>
    ''' 履歴の保存先パスを生成します。
    ''' </summary>
    ''' <returns>履歴の保存先パス</returns>
    Private Function GetSavePath() As String
        ' Save and load both read this path, so they always refer to the same file.
        Return savingDirectoryPath & "MargeTargetDirectory.xml"
    End Function

End Class
End Namespace
