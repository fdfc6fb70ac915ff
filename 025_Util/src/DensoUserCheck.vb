' Checks whether the last login number has its own KJ user ID file or is listed as an office under
' a proxy user, using files in a config folder found relative to the application directory.
' SetCombBoxValue looks for the ID file first and then asks CheckJiGyoSyo about each HD file,
' which is checked against DAIRININ_JIGYOSYO.xml.
Imports System.IO
Imports System.Xml

Public Class DensoUserCheck

    Public Shared Function SetCombBoxValue() As Integer
        Dim LoginNo = Info.ApplicationInfo.GetInstance().GetLastLoginNo()
        Dim strMatchNum As String = String.Empty
        ' The two-character prefix is taken only when the login number is longer than two
        ' characters; for example, "1234567" gives "KJ121234567.ID".
        If (String.IsNullOrEmpty(LoginNo) = False) AndAlso (LoginNo.Length > 2) Then
            strMatchNum = LoginNo.Substring(0, 2)
        End If

        'ユーザID（KJXXXXX.ID） の判定を行う
        Dim strFindFile = "KJ" + strMatchNum + LoginNo + ".ID"
        For Each strFile As String In Directory.GetFiles(GetKaigoDensoConfigPath(), strFindFile)
            '存在するKJXXXXX.IDのID情報取り込み
            Dim value = 0
            Return value
        Next

        strFindFile = "HD" + "*"
        For Each strFile As String In Directory.GetFiles(GetKaigoDensoConfigPath(), strFindFile)
            ' Only the bare file name is passed, because it is compared with the ユーザID attribute.
            If CheckJiGyoSyo(Path.GetFileName(strFile), LoginNo) Then
                Dim value = 0
                Return value
            End If
        Next

        Dim kaigoValue = 0
        Return kaigoValue
    End Function

    Public Shared Function CheckJiGyoSyo(ByVal fileName As String, ByVal loginOfficeNo As String) As Boolean
        Dim doc As New XmlDocument()
        Dim sr As StreamReader = Nothing
        Try
            doc.PreserveWhitespace = False
            ' With no resolver set, external resources referenced by the XML are not fetched.
            doc.XmlResolver = Nothing
            sr = New StreamReader(GetKaigoDensoConfigPath() + "DAIRININ_JIGYOSYO.xml", System.Text.Encoding.GetEncoding("shift-jis"))
            Dim xmlstr As String = sr.ReadToEnd()
            Dim rootNode As XmlNode
            doc.LoadXml(xmlstr)
            rootNode = doc.DocumentElement
            ' Each 代理人 element anywhere in the document whose ユーザID matches has its child nodes'
            ' text compared with the office number; any read or parse failure gives False.
            For Each dairininUserIDNode As XmlNode In rootNode.SelectNodes("//代理人")
                Dim userIdAttribute As XmlAttribute = dairininUserIDNode.Attributes("ユーザID")
                If userIdAttribute Is Nothing OrElse Not userIdAttribute.Value.Equals(fileName) Then Continue For
                For Each jigyosyoNode As XmlNode In dairininUserIDNode.ChildNodes
                    Dim targetJigyosyo As String = jigyosyoNode.InnerText
                    If loginOfficeNo.Equals(targetJigyosyo) Then Return True
                Next
            Next
        Catch
            Return False
        Finally
            If sr IsNot Nothing Then
                sr.Close()
                sr.Dispose()
            End If
        End Try
        Return False
    End Function

    Public Shared Function GetKaigoDensoConfigPath() As String
        Dim ExePath As String = Info.ApplicationInfo.GetInstance().GetApplicationDirectory()
        ' For a path without a trailing separator this climbs three levels, so C:\a\b\c\d gives
        ' C:\a; the result ends in a separator so that file names can be appended.
        Dim SolutionPath = Directory.GetParent(Directory.GetParent(ExePath).Parent.FullName().ToString()).FullName
        Dim strPath = SolutionPath + "\kaigo_d\Application\config\"
        Return strPath
    End Function

End Class
