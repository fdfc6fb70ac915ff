Namespace UI.Invoice
    ''' <summary>
    ''' Keeps one XML file per office number that remembers the options last used to search the
    ''' service master, writing them with SaveSearchCondition and reading them back with
    ''' LoadSearchCondition. Each file holds a search-condition root with an office-no element whose
    ''' code attribute is the office number and whose named children carry one value each.
    ''' </summary>
    Friend Class SearchConditionConfigurator
        Private savingDirectoryPath As String

        Public Sub New()
            ' The directory is read once here, so every later save, load and delete in this
            ' instance uses the same folder.
            savingDirectoryPath = Util.Info.ApplicationInfo.GetInstance().GetConfigDirectory()
        End Sub

        ''' <summary>
        ''' An absent child yields an empty string instead of an error, so a file missing some
        ''' element still loads, with that field left empty.
        ''' </summary>
        Private Function GetTargetInnerText(serviceKindNode As Xml.XmlNode, searchPath As String) As String
            Dim targetNode As Xml.XmlNode = serviceKindNode.SelectSingleNode(searchPath)
            If targetNode Is Nothing Then
                Return ""
            End If
            Return targetNode.InnerText
        End Function

        ''' <summary>
        ''' Item matches the first child element with exactly this name. A missing child is created
        ''' and appended at the end, so saving also repairs files that lack an element.
        ''' </summary>
        Private Function GetOrCreateChild(serviceKindNode As Xml.XmlNode, childName As String) As Xml.XmlElement
            Dim child As Xml.XmlElement = serviceKindNode.Item(childName)
            If child Is Nothing Then
                child = serviceKindNode.OwnerDocument.CreateElement(childName)
                serviceKindNode.AppendChild(child)
            End If
            Return child
        End Function

        Private Sub CreateSaveDirectory()
            Util.IO.FileManipulator.CreateFolder(savingDirectoryPath)
        End Sub

        ''' <summary>
        ''' A file that does not exist yet gets a fresh document with a Shift_JIS declaration and an
        ''' empty search-condition root. An existing file is loaded as is, so a malformed file makes
        ''' Load throw, and the save stops before anything is written.
        ''' </summary>
        Private Function GetRootDocument(officeNo As String) As System.Xml.XmlDocument
            Dim savingPath As String = GetSavePath(officeNo)
            Dim document As Xml.XmlDocument = New Xml.XmlDocument()
            If Not (System.IO.File.Exists(savingPath)) Then
                Dim declaration As Xml.XmlDeclaration = document.CreateXmlDeclaration("1.0", "Shift_JIS", Nothing)
                Dim root As Xml.XmlElement = document.CreateElement("search-condition")
                document.AppendChild(declaration)
                document.AppendChild(root)
            Else
                document.Load(savingPath)
            End If
            Return document
        End Function

        ''' <summary>
        ''' The leading slashes in the XPath make SelectSingleNode search the whole owner document,
        ''' not only the children of this element. When no match is found, a new office-no element
        ''' with empty children is appended under the root.
        ''' </summary>
        Private Function GetTargetServiceKindElement(searchConditionElement As Xml.XmlElement, officeNo As String) As Xml.XmlNode
            Dim targetServiceKind As Xml.XmlNode = searchConditionElement.SelectSingleNode(CreateSearchXPath(officeNo))
            If targetServiceKind Is Nothing Then
                targetServiceKind = CreateServiceKindElement(searchConditionElement.OwnerDocument, officeNo)
                searchConditionElement.AppendChild(targetServiceKind)
            End If
            Return targetServiceKind
        End Function

        Private Function CreateSearchXPath(officeNo As String) As String
            Return "//office-no[@code='" + officeNo + "']"
        End Function

        ''' <summary>
        ''' Produces an office-no element carrying the code attribute and nine empty children, in
        ''' the order that SetSearchCondition later fills.
        ''' </summary>
        Private Function CreateServiceKindElement(document As Xml.XmlDocument, officeNo As String) As Xml.XmlElement
            Dim newServiceKindElement As Xml.XmlElement = document.CreateElement("office-no")
            newServiceKindElement.SetAttribute("code", officeNo)

            ' Saving sets each of these nine children by name and adds any that are missing, so
            ' the names here must match SetSearchCondition exactly, including case.
            Dim serviceCode = document.CreateElement("service-Code")
            Dim serviceKindCode As Xml.XmlElement = document.CreateElement("service-kindCode")
            Dim shisetsuInsurance As Xml.XmlElement = document.CreateElement("shisetsu-insurance")
            Dim careState As Xml.XmlElement = document.CreateElement("careState-code")
            Dim serviceName As Xml.XmlElement = document.CreateElement("service-name")
            Dim unitage As Xml.XmlElement = document.CreateElement("unitage")
            Dim calcUnit As Xml.XmlElement = document.CreateElement("calcUnit")
            Dim externalServiceKindCode As Xml.XmlElement = document.CreateElement("external-serviceKindCode")
            Dim onlyKagensan As Xml.XmlElement = document.CreateElement("only-kagensan")

            newServiceKindElement.AppendChild(serviceCode)
            newServiceKindElement.AppendChild(serviceKindCode)
            newServiceKindElement.AppendChild(shisetsuInsurance)
            newServiceKindElement.AppendChild(careState)
            newServiceKindElement.AppendChild(serviceName)
            newServiceKindElement.AppendChild(unitage)
            newServiceKindElement.AppendChild(calcUnit)
            newServiceKindElement.AppendChild(externalServiceKindCode)
            newServiceKindElement.AppendChild(onlyKagensan)

            Return newServiceKindElement
        End Function

        ''' <summary>
        ''' The office number is appended straight after the directory path with no separator added,
        ''' so for office 00123 the name ends in 00123.xml. Each office therefore gets its own file,
        ''' and save, load and delete all build the path the same way.
        ''' </summary>
        Private Function GetSavePath(officeNo As String) As String
            Return savingDirectoryPath + officeNo + ".xml"
        End Function


        ''' <summary>
        ''' The folder is created first so that Save does not fail on a missing directory. The
        ''' existing file is then loaded, changed in memory and written back whole, so any other
        ''' elements it holds are kept.
        ''' </summary>
        Friend Sub SaveSearchCondition(officeNo As String, optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition)
            CreateSaveDirectory()

            Dim searchConditionDocument As Xml.XmlDocument = GetRootDocument(officeNo)
            ' Item looks the root up by name, so the file's root element must be named
            ' search-condition for the lookup to return an element.
            Dim searchConditionElement As Xml.XmlElement = searchConditionDocument.Item("search-condition")
            Dim targetServiceKindElement = GetTargetServiceKindElement(searchConditionElement, officeNo)
            SetSearchCondition(targetServiceKindElement, optionSearchCondition)
            searchConditionDocument.Save(GetSavePath(officeNo))
        End Sub


        ''' <summary>
        ''' Overwrites the text of every field on each save, so a value that has become empty is
        ''' stored as an empty element rather than keeping the old value.
        ''' </summary>
        Private Sub SetSearchCondition(serviceKindNode As Xml.XmlNode, optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition)
            GetOrCreateChild(serviceKindNode, "service-Code").InnerText = optionSearchCondition.GetServiceCode
            GetOrCreateChild(serviceKindNode, "service-kindCode").InnerText = optionSearchCondition.GetServiceKindCode()
            GetOrCreateChild(serviceKindNode, "shisetsu-insurance").InnerText = optionSearchCondition.GetShisetsuInsurance()
            GetOrCreateChild(serviceKindNode, "careState-code").InnerText = optionSearchCondition.GetCareStateCode()
            GetOrCreateChild(serviceKindNode, "service-name").InnerText = optionSearchCondition.GetServiceName()
            GetOrCreateChild(serviceKindNode, "unitage").InnerText = optionSearchCondition.GetUnitage()
            GetOrCreateChild(serviceKindNode, "calcUnit").InnerText = optionSearchCondition.GetCalcUnit()
            GetOrCreateChild(serviceKindNode, "external-serviceKindCode").InnerText = optionSearchCondition.GetExternalServiceKindCode()

            ' The flag is stored as 1 or 0 because LoadSearchCondition treats only the exact text
            ' 1 as true.
            If optionSearchCondition.IsOnlyKagensan() Then
                GetOrCreateChild(serviceKindNode, "only-kagensan").InnerText = "1"
            Else
                GetOrCreateChild(serviceKindNode, "only-kagensan").InnerText = "0"
            End If
        End Sub


        ''' <summary>
        ''' A missing folder or file means nothing was saved yet, so a default condition is
        ''' returned. Other load errors, such as a malformed file, are not caught and reach the
        ''' caller.
        ''' </summary>
        Friend Function LoadSearchCondition(officeNo As String) As Business.Master.TO.ServiceMasterOptionSearchCondition
            Dim xmlDocument As Xml.XmlDocument = New Xml.XmlDocument()
            Try
                xmlDocument.Load(GetSavePath(officeNo))
            Catch ex As System.IO.DirectoryNotFoundException
                Return New Business.Master.TO.ServiceMasterOptionSearchCondition()
            Catch ex As System.IO.FileNotFoundException
                Return New Business.Master.TO.ServiceMasterOptionSearchCondition()
            End Try


            ' If the file exists but holds no element for this office, the default object below is
            ' returned unchanged.
            Dim serviceKindNode As Xml.XmlNode = xmlDocument.SelectSingleNode(CreateSearchXPath(officeNo))
            Dim serviceMasterOptionSearchCondition = New Business.Master.TO.ServiceMasterOptionSearchCondition()

            If serviceKindNode IsNot Nothing Then
                serviceMasterOptionSearchCondition.SetServiceCode(GetTargetInnerText(serviceKindNode, "service-Code"))
                serviceMasterOptionSearchCondition.SetServiceKindCode(GetTargetInnerText(serviceKindNode, "service-kindCode"))
                serviceMasterOptionSearchCondition.SetShisetsuInsurance(GetTargetInnerText(serviceKindNode, "shisetsu-insurance"))
                serviceMasterOptionSearchCondition.SetCareState(GetTargetInnerText(serviceKindNode, "careState-code"))
                serviceMasterOptionSearchCondition.SetServiceName(GetTargetInnerText(serviceKindNode, "service-name"))
                serviceMasterOptionSearchCondition.SetUnitage(GetTargetInnerText(serviceKindNode, "unitage"))
                serviceMasterOptionSearchCondition.SetCalcUnit(GetTargetInnerText(serviceKindNode, "calcUnit"))
                serviceMasterOptionSearchCondition.SetExternalServiceKindCode(GetTargetInnerText(serviceKindNode, "external-serviceKindCode"))

                ' Any text other than exactly 1 counts as false, including an empty or missing
                ' element.
                If GetTargetInnerText(serviceKindNode, "only-kagensan").Equals("1") Then
                    serviceMasterOptionSearchCondition.SetOnlyKagensan(True)
                Else
                    serviceMasterOptionSearchCondition.SetOnlyKagensan(False)
                End If

            End If

            Return serviceMasterOptionSearchCondition
        End Function


        ''' <summary>
        ''' Deletes the file of the office that is logged in, not an office passed by the caller.
        ''' File.Delete does not throw when only the file is absent, so only a missing folder needs
        ''' catching.
        ''' </summary>
        Friend Sub DeleteXml()
            Dim dataController As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim servingOfficeNo As String = dataController.GetLoginOffice().GetOfficeNo
            Try
                System.IO.File.Delete(GetSavePath(servingOfficeNo))
            Catch ex As System.IO.DirectoryNotFoundException
                ' Nothing has been saved yet, so there is nothing to delete.
            End Try
        End Sub


    End Class
End Namespace
