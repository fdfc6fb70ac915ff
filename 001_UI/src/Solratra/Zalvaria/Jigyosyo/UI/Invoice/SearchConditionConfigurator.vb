' Keeps, for each office, the search conditions a user last entered for each service kind and
' service month, in one XML file per office under the application's config directory. Saving
' ensures the directory exists, loads or creates the office's document, finds or adds the matching
' service-kind element, writes the three condition values into its children and writes the file
' back. Loading runs the same service-kind XPath lookup read-only. It returns an empty condition
' object when the file, its directory or a matching element is absent.
Imports System
Imports System.IO
Imports System.Xml
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    '-------------------------------------------
    '　事業所毎の検索条件保存クラス
    '-------------------------------------------
    Friend Class SearchConditionConfigurator

        ''' <summary>
        ''' Holds the config directory read once at construction; both saving and loading build
        ''' every per-office file path from it.
        ''' </summary>
        Private savingDirectoryPath As String

        Public Sub New()
            savingDirectoryPath = ApplicationInfo.GetInstance().GetConfigDirectory()
        End Sub

        '-------------------------------------------
        '　検索条件保存処理
        '-------------------------------------------
        Friend Sub SaveSearchCondition( _
        ByVal officeNo As String, _
        ByVal serviceKindCode As String, _
        ByVal serviceMonth As String, _
        ByVal serviceMasterSearchCondition As ServiceMasterSearchCondition)

            ' The directory has to exist before the document is saved at the end of this method.
            Me.CreateSaveDirectory()

            Dim document As XmlDocument = Me.GetRootDocument(officeNo)
            Dim root As XmlElement = document("search-condition")

            Dim targetServiceKindElement As XmlNode = _
                Me.GetTargetServiceKindElement(root, serviceKindCode, serviceMonth)

            Me.SetSearchCondition(targetServiceKindElement, serviceMasterSearchCondition)

            ' Overwrites the office's whole file, so other service kinds already stored in it are
            ' written back unchanged.
            document.Save(Me.GetSavePath(officeNo))
        End Sub

        '-------------------------------------------
        '　検索条件読込処理
        '-------------------------------------------
        Friend Function LoadSearchCondition( _
        ByVal officeNo As String, _
        ByVal serviceKindCode As String, _
        ByVal serviceMonth As String) As ServiceMasterSearchCondition

            Dim searchCondition As ServiceMasterSearchCondition

            Dim document As New XmlDocument

            Try
                ' Only a missing directory or a missing file counts as "nothing saved yet"; any
                ' other load failure, such as malformed XML, reaches the caller.
                document.Load(Me.GetSavePath(officeNo))
            Catch ex As DirectoryNotFoundException
                Return New ServiceMasterSearchCondition()
            Catch ex As FileNotFoundException
                Return New ServiceMasterSearchCondition()
            End Try

            Dim targetServiceKindElement As XmlNode = _
                document.SelectSingleNode(Me.CreateSearchXPath(serviceKindCode, serviceMonth))

            searchCondition = New ServiceMasterSearchCondition()

            ' With no matching element, all three values stay at the defaults of a new condition
            ' object.
            If Not targetServiceKindElement Is Nothing Then
                searchCondition.SetOfficeType( _
                    Me.GetTargetInnerText(targetServiceKindElement, "office-type"))

                searchCondition.SetAllocationType( _
                    Me.GetTargetInnerText(targetServiceKindElement, "allocation-type"))

                searchCondition.SetNightWorkBase( _
                    Me.GetTargetInnerText(targetServiceKindElement, "night-work-base"))
            End If

            Return searchCondition
        End Function

        Private Function GetTargetInnerText( _
        ByVal serviceKindNode As XmlNode, _
        ByVal searchPath As String) As String

            Dim searchedNode As XmlNode = _
                serviceKindNode.SelectSingleNode(searchPath)

            ' A missing child gives an empty string rather than Nothing, so the setters always
            ' receive a string.
            If searchedNode Is Nothing Then
                Return ""
            Else
                Return searchedNode.InnerText
            End If

        End Function

        Private Sub CreateSaveDirectory()
            FileManipulator.CreateFolder(Me.savingDirectoryPath)
        End Sub

        Private Function GetRootDocument(ByVal officeNo As String) As XmlDocument
            Dim savePath As String = Me.GetSavePath(officeNo)

            Dim document As XmlDocument = New XmlDocument()

            ' A new document starts with a Shift_JIS declaration and an empty search-condition
            ' root. XmlDocument.Save encodes the file to match that declaration.
            If File.Exists(savePath) = False Then
                Dim [declare] As XmlDeclaration = document.CreateXmlDeclaration("1.0", "Shift_JIS", Nothing)
                Dim root As XmlElement = document.CreateElement("search-condition")
                document.AppendChild([declare])
                document.AppendChild(root)
            Else
                document.Load(savePath)
            End If
            Return document
        End Function

        Private Function GetTargetServiceKindElement( _
        ByVal searchConditionElement As XmlElement, _
        ByVal serviceKindCode As String, _
        ByVal serviceMonth As String) As XmlNode

            ' The XPath begins with "//", so it matches a service-kind element anywhere in the
            ' document, not only directly under this root. If more than one matches, the first in
            ' document order is used.
            Dim serviceKindNode As XmlNode = searchConditionElement.SelectSingleNode(Me.CreateSearchXPath(serviceKindCode, serviceMonth))

            ' When no element's range covers the month, a new element is appended. Its range comes
            ' from CreateServiceKindElement, so later lookups for any month in that range find it.
            If serviceKindNode Is Nothing Then
                serviceKindNode = Me.CreateServiceKindElement(searchConditionElement.OwnerDocument, serviceKindCode, serviceMonth)
                searchConditionElement.AppendChild(serviceKindNode)
            End If

            Return serviceKindNode
        End Function

        Private Function CreateSearchXPath(ByVal serviceKindCode As String, ByVal serviceMonth As String) As String
            ' Example: code "11" and month "200605" give //service-kind[@code='11' and
            ' @from<='200605' and @to>='200605']. XPath 1.0 turns the relational operands into
            ' numbers, so the from/to bounds are compared numerically as six-digit yyyymm values.
            Return "//service-kind[@code='" + serviceKindCode + "' and " + _
                "@from<='" + serviceMonth + "' and " + _
                "@to>='" + serviceMonth + "']"
        End Function

        Private Function CreateServiceKindElement( _
        ByVal document As XmlDocument, _
        ByVal serviceKindCode As String, _
        ByVal serviceMonth As String) As XmlElement

            Dim officeTypeElement As XmlElement
            Dim allocationTypeElement As XmlElement

            Dim nightWorkBaseElement As XmlElement

            Dim serviceKindElement As XmlElement

            serviceKindElement = document.CreateElement("service-kind")
            serviceKindElement.SetAttribute("code", serviceKindCode)

            '200603以前の期間で作成された場合は古いデータとして200603を登録する
            'それ以外は現行データとする
            If serviceMonth.CompareTo("200603") <= 0 Then
                serviceKindElement.SetAttribute("from", "200510")
                serviceKindElement.SetAttribute("to", "200603")
            Else
                serviceKindElement.SetAttribute("from", "200604")
                serviceKindElement.SetAttribute("to", "999999")
            End If

            ' The three children are created empty. SetSearchCondition fills them in right
            ' afterwards.
            officeTypeElement = document.CreateElement("office-type")

            allocationTypeElement = document.CreateElement("allocation-type")

            nightWorkBaseElement = document.CreateElement("night-work-base")

            serviceKindElement.AppendChild(officeTypeElement)
            serviceKindElement.AppendChild(allocationTypeElement)
            serviceKindElement.AppendChild(nightWorkBaseElement)

            Return serviceKindElement
        End Function

        Private Sub SetSearchCondition(ByVal serviceKindNode As XmlNode, ByVal searchCondition As ServiceMasterSearchCondition)
            ' CreateServiceKindElement always adds the three children, but a file edited by hand
            ' might not have them, so a missing one is added here.
            Me.GetOrCreateChild(serviceKindNode, "office-type").InnerText = searchCondition.GetOfficeType
            Me.GetOrCreateChild(serviceKindNode, "allocation-type").InnerText = searchCondition.GetAllocationType
            Me.GetOrCreateChild(serviceKindNode, "night-work-base").InnerText = searchCondition.GetNightWorkBase
        End Sub

        Private Function GetOrCreateChild(ByVal serviceKindNode As XmlNode, ByVal childName As String) As XmlElement
            ' The indexer finds the first child element with this name, so if there are duplicates
            ' only the first one is written.
            If serviceKindNode(childName) Is Nothing Then
                serviceKindNode.AppendChild(serviceKindNode.OwnerDocument.CreateElement(childName))
            End If
            Return serviceKindNode(childName)
        End Function

        Private Function GetSavePath(ByVal officeNo As String) As String
            ' The file name is the office number with ".xml", joined straight onto the config
            ' directory string.
            Return Me.savingDirectoryPath + officeNo + ".xml"
        End Function

    End Class
End Namespace
