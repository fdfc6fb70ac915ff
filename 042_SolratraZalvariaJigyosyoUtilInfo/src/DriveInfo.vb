Imports System.IO
Imports System.Collections.Specialized
Imports System.Runtime.InteropServices

''' <summary>
''' ドライブ情報クラス
''' </summary>
''' <remarks>ドライブの情報を管理する。
''' Singletonパターンのクラスです。</remarks>
Public Class DriveInfo

#Region " APIの宣言 "

    ''' <summary>
    ''' Win32 API宣言
    ''' </summary>
    ''' <remarks>ドライブの種類を取得する</remarks>
    Private Declare Auto Function GetDriveType Lib "KERNEL32.DLL" (ByVal nDrive As String) As Integer

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' インスタンス
    ''' </summary>
    ''' <remarks>ドライブ情報のインスタンスです。</remarks>
    Private Shared info As New DriveInfo

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks>ドライブ情報のインスタンスを生成します。</remarks>
    Private Sub New()
        ' The class keeps no state, so every method re-queries the drives each time it is called.
        MyBase.New()
    End Sub

#End Region

#Region " インスタンス取得処理 "

    ''' <summary>
    ''' インスタンス取得処理
    ''' </summary>
    ''' <remarks>
    ''' ドライブ情報のインスタンスを取得する
    ''' </remarks>
    ''' <returns>ドライブ情報クラスの唯一のインスタンス</returns>
    Public Shared Function GetInstance() As DriveInfo
        Return info
    End Function

#End Region

#Region " ディスクドライブ取得処理 "

    ''' <summary>
    ''' FDドライブやCDドライブを取得する処理
    ''' </summary>
    ''' <remarks>
    ''' マイコンピュータから認識できるディスクドライブを取得する
    ''' </remarks>
    ''' <returns>ディスクドライブのディレクトリ名の文字列配列</returns>
    Public Function GetFloppyCDDrives() As System.Collections.Specialized.StringCollection
        ' GetLogicalDrives returns root names such as C:\. Each is classified by the Win32
        ' GetDriveType codes: 2 means removable, 3 fixed, 4 remote, 5 CD-ROM and 6 RAM disk.
        Dim allDrives() As String = Directory.GetLogicalDrives()
        Dim floppyDrives As StringCollection = New StringCollection
        Dim drive As String
        Dim driveType As Integer
        For Each drive In allDrives
            ' Each drive's type is looked up live, so a drive inserted or removed between calls
            ' changes the result.
            driveType = GetDriveType(drive)
            ' 2 -> リムーバブルディスク、5 -> CD-ROMドライブ
            If 2 = driveType OrElse 5 = driveType Then
                ' Trimming and then appending the separator guarantees exactly one trailing
                ' backslash. C:\ stays C:\, and a root without one gains it.
                floppyDrives.Add(drive.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
            End If
        Next
        ' An empty collection is returned when no drive matches, never Nothing.
        Return floppyDrives
    End Function

#End Region

#Region " FDドライブパス取得処理 "

    ''' <summary>
    ''' FDドライブのディレクトリ名を取得する処理
    ''' </summary>
    ''' <remarks>
    ''' マイコンピュータから認識できるFDドライブのディレクトリ名を取得する
    ''' </remarks>
    ''' <returns>FDドライブのディレクトリ名の文字列配列</returns>
    Public Function GetFloppyDrives() As System.Collections.Specialized.StringCollection
        Dim allDrives() As String = Directory.GetLogicalDrives()
        Dim floppyDrives As StringCollection = New StringCollection
        Dim drive As String
        Dim driveType As Integer
        For Each drive In allDrives
            ' Only type 2 is kept, so CD-ROM drives that GetFloppyCDDrives would include are left
            ' out here.
            driveType = GetDriveType(drive)
            ' 2 -> リムーバブルディスク
            If 2 = driveType Then
                floppyDrives.Add(drive.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
            End If
        Next
        Return floppyDrives
    End Function

#End Region

#Region " システムドライブパス取得処理 "

    ''' <summary>
    ''' システムドライブのディレクトリ名を取得する処理
    ''' </summary>
    ''' <remarks>
    ''' マイコンピュータから認識できるシステムドライブのディレクトリ名を取得する
    ''' </remarks>
    ''' <returns>システムドライブのディレクトリ名の文字列配列</returns>
    Public Function GetSystemDrives() As StringCollection
        Dim allDrives() As String = Directory.GetLogicalDrives()
        Dim systemDrives As StringCollection = New StringCollection
        Dim drive As String
        Dim driveType As Integer
        For Each drive In allDrives
            ' Only fixed local disks (type 3) are kept; network, removable and optical drives are
            ' excluded.
            driveType = GetDriveType(drive)
            ' 3 -> ローカルディスク
            If 3 = driveType Then
                systemDrives.Add(drive.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
            End If
        Next
        Return systemDrives
    End Function

#End Region

#Region " 使用可能なドライブパス取得処理 "

    ''' <summary>
    ''' 使用可能なドライブのディレクトリ名を取得する処理
    ''' </summary>
    ''' <remarks>
    ''' マイコンピュータから認識できるドライブのディレクトリ名を取得する
    ''' </remarks>
    ''' <returns>ドライブのディレクトリ名の文字列配列</returns>
    Public Function GetUsableDrives() As StringCollection
        Dim allDrives() As String = Directory.GetLogicalDrives()
        Dim usableDrives As StringCollection = New StringCollection
        Dim drive As String
        Dim driveType As Integer
        For Each drive In allDrives
            driveType = GetDriveType(drive)
            ' Types 2 to 6 fall through to the Add below. The Else branch skips everything else,
            ' including 0 (type unknown) and 1 (no root directory).
            Select Case driveType
                Case 2 '―> リムーバブルディスク
                    ' nop
                Case 3 '-―> ローカルディスク
                    ' nop
                Case 4 '-―> ネットワークドライブ
                    ' nop
                Case 5 ' ―> CD-ROMドライブ
                    ' nop
                Case 6 ' ーー> RAMディスク
                    ' nop
                Case Else ' その他のドライブ
                    Continue For
            End Select
            usableDrives.Add(drive.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
        Next
        Return usableDrives
    End Function

#End Region

#Region " ドライブ判定処理 "

    ''' <summary>
    ''' 指定したドライブがCDドライブかを判定します。
    ''' </summary>
    ''' <param name="drive">チェックするドライブ名</param>
    ''' <returns>CDドライブの場合、true</returns>
    ''' <remarks>
    ''' 判定するドライブが、CDドライブかどうかを判定します。
    ''' </remarks>
    Public Shared Function IsCDDrive(ByVal drive As String) As Boolean
        ' The method is Shared, so it works without GetInstance. The argument goes to GetDriveType
        ' as is, so it should be a root such as D:\. Anything GetDriveType does not report as 5
        ' gives False.
        If 5 = GetDriveType(drive) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
