' Stand-in for the Internet Explorer WebBrowser control (AxSHDocVw.AxWebBrowser), written from the program's calls.
' No browser engine: Navigate shows the text of the local page it is given (tags left out) in a read-only pane,
' or leaves the pane blank when the address is not a local file.

Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace AxSHDocVw

    ''' <summary>Guide pane: shows the text of a local HTML page.</summary>
    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _pane As New TextBox()

        Public Sub New()
            _pane.Multiline = True
            _pane.AutoSize = False
            _pane.ReadOnly = True
            _pane.BorderStyle = BorderStyle.None
            _pane.ScrollBars = ScrollBars.Vertical
            _pane.BackColor = SystemColors.Window
            _pane.TabStop = False
            Controls.Add(_pane)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            _pane.Bounds = ClientRectangle
        End Sub

        ''' <summary>The ActiveX state saved by the designer; kept, not used.</summary>
        Public Property OcxState() As AxHost.State

        ''' <summary>Whether files may be dropped on the page (kept, nothing is dropped here).</summary>
        Public Property RegisterAsDropTarget() As Boolean

        ''' <summary>Shows the page at a local path or file: URL as text; anything else leaves the pane blank.</summary>
        Public Sub Navigate(ByVal URL As String)
            Dim path As String = LocalPath(URL)
            If path Is Nothing OrElse Not File.Exists(path) Then
                _pane.Text = ""
                Return
            End If
            _pane.Text = PageText(ReadPage(path))
            _pane.SelectionStart = 0
        End Sub

        ''' <summary>The file a path or file: URL names (Nothing for other addresses); \ read as the directory separator.</summary>
        Private Shared Function LocalPath(ByVal url As String) As String
            If String.IsNullOrEmpty(url) Then Return Nothing
            Dim uri As Uri = Nothing
            If url.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then
                Return If(Uri.TryCreate(url, UriKind.Absolute, uri), uri.LocalPath, Nothing)
            End If
            If url.Contains("://") OrElse url.StartsWith("about:", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return url.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary>Reads the page in the charset its meta tag names (UTF-8 when it names none).</summary>
        Private Shared Function ReadPage(ByVal path As String) As String
            Dim bytes As Byte() = File.ReadAllBytes(path)
            Dim head As String = Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 2048))
            Dim m As Match = Regex.Match(head, "charset\s*=\s*[""']?([A-Za-z0-9_\-]+)", RegexOptions.IgnoreCase)
            Dim enc As Encoding = New UTF8Encoding(False)
            If m.Success Then
                Try
                    enc = Encoding.GetEncoding(m.Groups(1).Value)
                Catch ex As ArgumentException
                End Try
            End If
            Using reader As New StreamReader(New MemoryStream(bytes), enc, True)
                Return reader.ReadToEnd()
            End Using
        End Function

        ''' <summary>The page's text: scripts, styles and tags left out, line breaks kept, entities decoded.</summary>
        Private Shared Function PageText(ByVal html As String) As String
            Dim s As String = Regex.Replace(html, "<(script|style|head)[^>]*>.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            s = Regex.Replace(s, "[\r\n]+", " ")
            s = Regex.Replace(s, "<\s*(br|/p|/div|/tr|/li|/h[1-6]|/table)[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]*>", "")
            s = System.Net.WebUtility.HtmlDecode(s)
            s = Regex.Replace(s, "[ \t\u3000]*\r\n[ \t\u3000]*", vbCrLf)
            s = Regex.Replace(s, "(\r\n){3,}", vbCrLf & vbCrLf)
            Return s.Trim()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
