' Keeps a pair of sender directory paths for each office number in one XML file in the
' application's configuration directory, and reads them back. Saving loads the file or builds a
' new selection-history root, finds or appends the office element whose no attribute matches,
' overwrites its two child texts and writes the whole document out again. Loading reads the same
' file and returns a new MargeTargetDirectory when the file, its directory or the office entry is
' absent. Both paths find the office element through the same XPath built by CreateOfficeNoPath.
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO
Imports System.Xml
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports System.IO
Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
Public Class SenderFileSelectionHistory

    ''' <summary>
    ''' 保存対象のファイルパスを保持します。
    ''' </summary>
    Private savingDirectoryPath As String


    Public Sub New()

        ' The configuration directory is read once here, and every later save and load uses this
        ' value.
        savingDirectoryPath = ApplicationInfo.GetInstance.GetConfigDirectory()

    End Sub


    ''' <summary>
    ''' マージ出力対象ディレクトリの保存を行います。
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <param name="margeTargetDirectory">マージ出力対象ディレクトリ情報</param>
    Friend Sub SaveMargeTargetDirectoryCondition(ByVal officeNo As String, ByVal margeTargetDirectory As MargeTargetDirectory)

        ' Creating the folder first lets the later Save call succeed when the configuration
        ' directory does not exist yet.
        Me.CreateSaveDirectory()

        Dim searchConditionDocument As XmlDocument = Me.GetRootDocument(officeNo)
        Dim searchConditionElement As XmlElement = searchConditionDocument.Item("selection-history")
        ' Returns the existing office element or a freshly appended one, so repeated saves for the
        ' same office update one entry rather than adding duplicates.
        Dim officeNoElement As XmlNode = Me.GetTargetOfficeNoElement(searchConditionElement, officeNo)

        Me.SetSenderDirectoryCondition(officeNoElement, margeTargetDirectory)

        ' The whole document, including other offices' entries, is written back over the file; for
        ' a new document the Shift_JIS declaration sets the encoding used.
        searchConditionDocument.Save(Me.GetSavePath)

    End Sub

    ''' <summary>
    ''' マージ出力対象ディレクトリの読み込みを行います。
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <returns>マージ出力対象ディレクトリが設定された「MargeTargetDirectory」を返します。</returns>
    Friend Function LoadMargeTargetDirectoryCondition(ByVal officeNo As String) As MargeTargetDirectory

        Dim searchConditionDocument As New XmlDocument()
        Dim margeTargetDirectory As MargeTargetDirectory
        Dim officeNoNode As XmlNode

        ' Clearing the resolver stops the load from fetching external resources such as referenced
        ' DTDs.
        searchConditionDocument.XmlResolver = Nothing

        ' Only a missing directory or file is treated as no history; malformed XML and other I/O
        ' errors reach the caller.
        Try
            searchConditionDocument.Load(Me.GetSavePath)
        Catch ex As System.IO.DirectoryNotFoundException
            'ファイル等が存在しない時は初期値を返す
            Return New MargeTargetDirectory
        Catch ex As System.IO.FileNotFoundException
            'ファイル等が存在しない時は初期値を返す
            Return New MargeTargetDirectory
        End Try

        officeNoNode = searchConditionDocument.SelectSingleNode(Me.CreateOfficeNoPath(officeNo))

        margeTargetDirectory = New MargeTargetDirectory()

        ' For an unknown office the object is returned as newly constructed, without calling
        ' either setter.
        If officeNoNode IsNot Nothing Then
            margeTargetDirectory.SetSenderDirectory1(Me.GetTargetInnerText(officeNoNode, "sender-Directory-1"))
            margeTargetDirectory.SetSenderDirectory2(Me.GetTargetInnerText(officeNoNode, "sender-Directory-2"))
        End If

        Return margeTargetDirectory

    End Function

    ''' <summary>
    ''' 指定されたノードの中にある指定されたパスのノードが返されます。
    ''' </summary>
    ''' <param name="officeNode">　起点となるノード</param>
    ''' <param name="searchPath">　取得するノードまでのパス</param>
    ''' <returns>取得するノードのInnerText</returns>
    Private Function GetTargetInnerText(ByVal officeNode As XmlNode, _
                                         ByVal searchPath As String) As String

        Dim targetNode As XmlNode = officeNode.SelectSingleNode(searchPath)

        ' A missing child element gives an empty string instead of Nothing, so the result can be
        ' passed straight to the setters.
        If targetNode Is Nothing Then
            Return ""
        End If

        Return targetNode.InnerText

    End Function

    ''' <summary>
    ''' 保存用Dirrectoryを作成します。
    ''' </summary>
    Private Sub CreateSaveDirectory()

        FileManipulator.CreateFolder(savingDirectoryPath)

    End Sub

    ''' <summary>
    ''' XmlDocumentを取得します。
    ''' </summary>
    ''' <returns>XmlDocument</returns>
    Private Function GetRootDocument(ByVal officeNo As String) As XmlDocument

        Dim savePath As String = Me.GetSavePath()
        Dim document As New XmlDocument()

        document.XmlResolver = Nothing

        ' A new document gets the declaration first and then the single root element that the save
        ' looks up by name.
        If System.IO.File.Exists(savePath) = False Then
            Dim declarationElement As XmlDeclaration = document.CreateXmlDeclaration("1.0", "Shift_JIS", Nothing)
            Dim rootElement As XmlElement = document.CreateElement("selection-history")

            document.AppendChild(declarationElement)
            document.AppendChild(rootElement)
        Else
            document.Load(savePath)
        End If

        Return document

    End Function

    ''' <summary>
    ''' 対象の事業所番号要素へのXmlNodeを取得します。
    ''' </summary>
    ''' <param name="searchConditionElement">保存されている検索条件の一番上の要素</param>
    ''' <param name="officeNo">取得したい事業所番号</param>
    ''' <returns>対象の事業所番号要素へのXmlNode</returns>
    Private Function GetTargetOfficeNoElement( _
                       ByVal searchConditionElement As XmlElement, _
                       ByVal officeNo As String) As XmlNode

        Dim officeNoElement As XmlNode
        Dim officeNoPath As String = Me.CreateOfficeNoPath(officeNo)

        officeNoElement = searchConditionElement.SelectSingleNode(officeNoPath)

        ' New office elements are built with both sender-Directory children, so
        ' SetSenderDirectoryCondition can index them directly.
        If officeNoElement Is Nothing Then
            officeNoElement = Me.CreateOfficeNoElement(searchConditionElement.OwnerDocument, _
                                                       officeNo)
            searchConditionElement.AppendChild(officeNoElement)
        End If

        Return officeNoElement
    End Function

    ''' <summary>
    ''' 対象の事業所番号を指定するためのパスを生成します。
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <returns>事業所番号を指定するためのパス</returns>
    Private Function CreateOfficeNoPath(ByVal officeNo As String) As String
        ' The leading // matches office elements at any depth; for office number 1234 the path is
        ' //office[@no='1234'], and SelectSingleNode returns only the first match.
        Return "//office[@no='" + officeNo + "']"
    End Function

    ''' <summary>
    ''' 事業所番号用の要素を作ります。
    ''' </summary>
    ''' <param name="document">Xmlの根本</param>
    ''' <param name="officeNo">事業所番号</param>
    ''' <returns>事業所番号用の要素</returns>
    Private Function CreateOfficeNoElement( _
                       ByVal document As XmlDocument, _
                       ByVal officeNo As String) As XmlElement

        Dim officeNoElement As XmlElement

        officeNoElement = document.CreateElement("office")
        officeNoElement.SetAttribute("no", officeNo)

        Dim Directory1Element As XmlElement
        Dim Directory2Element As XmlElement

        Directory1Element = document.CreateElement("sender-Directory-1")
        Directory2Element = document.CreateElement("sender-Directory-2")

        officeNoElement.AppendChild(Directory1Element)
        officeNoElement.AppendChild(Directory2Element)

        Return officeNoElement

    End Function

    ''' <summary>
    ''' マージ出力対象ディレクトリをXMLに書き込みます
    ''' </summary>
    ''' <param name="officeNoNode">事業所番号のノード</param>
    ''' <param name="margeTargetDirectory">マージ出力対象ディレクトリ</param>
    Private Sub SetSenderDirectoryCondition( _
          ByVal officeNoNode As XmlNode, _
          ByVal margeTargetDirectory As MargeTargetDirectory)

        'MargeTargetDirectory
        officeNoNode("sender-Directory-1").InnerText = margeTargetDirectory.GetSenderDirectory1
        ' Both lines index the child element by name, so the office element must already hold
        ' sender-Directory-1 and sender-Directory-2, as CreateOfficeNoElement ensures for the
        ' entries it creates.
        officeNoNode("sender-Directory-2").InnerText = margeTargetDirectory.GetSenderDirectory2

    End Sub

    ''' <summary>
    ''' 保存先へのパスを取得します。
    ''' </summary>
    ''' <returns>保存先のパス</returns>
    Private Function GetSavePath() As String
        ' The file name is appended with no separator added, so the result is savingDirectoryPath
        ' followed directly by MargeTargetDirectory.xml.
        Return Me.savingDirectoryPath + "MargeTargetDirectory.xml"
    End Function

End Class
End Namespace
