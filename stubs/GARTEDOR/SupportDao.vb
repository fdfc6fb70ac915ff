' Stand-in for the support-information library GARTEDOR_DL_SUPPORT (SupportDao, SupportInfoEntity),
' written from the program's calls. SupportInfoGet reads the values from <root>\Config\support.ini
' (the executable lives in <root>\Application\) and writes nothing.

Imports System.IO
Imports System.Text

Namespace GARTEDOR_DL_SUPPORT

    ''' <summary>Support information, as read from the settings file.</summary>
    Public Class SupportInfoEntity
        Private _masterHPAdress As String = ""

        ''' <summary>Address of the web page the master data are published on.</summary>
        Public ReadOnly Property MasterHPAdress() As String
            Get
                Return _masterHPAdress
            End Get
        End Property

        Friend Sub SetMasterHPAdress(ByVal value As String)
            _masterHPAdress = value
        End Sub
    End Class

    ''' <summary>Reads the support information.</summary>
    Public Class SupportDao

        ''' <summary>Reads [Support] of Config\support.ini; values the file lacks stay empty.</summary>
        Public Function SupportInfoGet() As SupportInfoEntity
            Dim info As New SupportInfoEntity()
            Dim values As Dictionary(Of String, String) = ReadSection(SettingsFile(), "Support")
            Dim value As String = Nothing
            If values.TryGetValue("MasterHPAdress", value) Then info.SetMasterHPAdress(value)
            Return info
        End Function

        Private Shared Function SettingsFile() As String
            Dim appDir As String = AppDomain.CurrentDomain.BaseDirectory
            Return Path.GetFullPath(Path.Combine(appDir, "..", "Config", "support.ini"))
        End Function

        ''' <summary>The key=value lines of one [section] of an ini file (empty when the file is missing).</summary>
        Private Shared Function ReadSection(ByVal file As String, ByVal section As String) As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If Not System.IO.File.Exists(file) Then Return values
            Dim inSection As Boolean = False
            For Each raw As String In System.IO.File.ReadAllLines(file, Encoding.UTF8)
                Dim line As String = raw.Trim()
                If line.Length = 0 OrElse line.StartsWith(";") Then Continue For
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso line.Contains("=") Then
                    Dim i As Integer = line.IndexOf("="c)
                    values(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
                End If
            Next
            Return values
        End Function

    End Class

End Namespace
